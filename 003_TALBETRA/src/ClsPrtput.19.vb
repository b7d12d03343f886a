' Spreads the rows of JISY08F11A across the wide JISYFINP1 table. Each source row carries a DIV
' from 1 to 15 and ten values, J0010 to J0019. Value J00GG lands in the JISYFINP1 column J10GGDD,
' where DD is DIV written in two digits. J07015FS5 reads the join of both tables for the NENDO in
' gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so both globals must be set before the call. For each
' joined row it builds one UPDATE and sends it through the shared db object while the ODBC reader
' from the same object is still open. Any failure is rethrown with the method name in front, and
' the reader is disposed on every path.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been written back, and also when the join finds no
    ''' rows at all. Errors are never reported through the result: they leave as exceptions, so a
    ''' caller that only checks the Boolean will not see a failure without a Try.
    ''' </summary>
    Public Function J07015FS5() As Boolean

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '   検定済教科書目録作成の為の処理(J07015FS5)
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Dim MyReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' This False default is never what a caller receives. The Catch block rethrows, so the
        ' only normal way out of the method is the path that sets True.
        J07015FS5 = False
        ' strSQL holds only the SELECT. Each UPDATE is assembled in its own string inside the read
        ' loop, so the query text is not touched again after it is sent.
        Dim strSQL As String

        ' Every selected column gets a tbN_ prefixed alias, and the loop indexes MyReader only by
        ' those aliases. Renaming an alias here means changing each matching MyReader lookup
        ' below, or the lookup fails at run time and the exception is rethrown.
        strSQL = "select "
        ' The three key columns NENDO, TCD and HCD come from tb1 and are the values later used in
        ' the UPDATE's WHERE clause, so the write always targets the JISYFINP1 row the joined row
        ' came from.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        ' The tb1 columns follow the pattern J10, then a group number from 10 to 19, then a slot
        ' from 01 to 15. That gives ten groups of fifteen, 150 columns in all, and they are the
        ' same columns the loop writes to.
        strSQL += ",tb1.J101001 as tb1_J101001"
        strSQL += ",tb1.J101002 as tb1_J101002"
        strSQL += ",tb1.J101003 as tb1_J101003"
        strSQL += ",tb1.J101004 as tb1_J101004"
        strSQL += ",tb1.J101005 as tb1_J101005"
        strSQL += ",tb1.J101006 as tb1_J101006"
        strSQL += ",tb1.J101007 as tb1_J101007"
        strSQL += ",tb1.J101008 as tb1_J101008"
        strSQL += ",tb1.J101009 as tb1_J101009"
        strSQL += ",tb1.J101010 as tb1_J101010"
        strSQL += ",tb1.J101011 as tb1_J101011"
        strSQL += ",tb1.J101012 as tb1_J101012"
        strSQL += ",tb1.J101013 as tb1_J101013"
        strSQL += ",tb1.J101014 as tb1_J101014"
        strSQL += ",tb1.J101015 as tb1_J101015"
        ' Group 11 starts here. Its fifteen slots receive tb2.J0011, one slot per DIV value, and
        ' the same layout repeats for groups 12 to 19 below.
        strSQL += ",tb1.J101101 as tb1_J101101"
        strSQL += ",tb1.J101102 as tb1_J101102"
        strSQL += ",tb1.J101103 as tb1_J101103"
        strSQL += ",tb1.J101104 as tb1_J101104"
        strSQL += ",tb1.J101105 as tb1_J101105"
        strSQL += ",tb1.J101106 as tb1_J101106"
        strSQL += ",tb1.J101107 as tb1_J101107"
        strSQL += ",tb1.J101108 as tb1_J101108"
        strSQL += ",tb1.J101109 as tb1_J101109"
        strSQL += ",tb1.J101110 as tb1_J101110"
        strSQL += ",tb1.J101111 as tb1_J101111"
        strSQL += ",tb1.J101112 as tb1_J101112"
        strSQL += ",tb1.J101113 as tb1_J101113"
        strSQL += ",tb1.J101114 as tb1_J101114"
        strSQL += ",tb1.J101115 as tb1_J101115"
        strSQL += ",tb1.J101201 as tb1_J101201"
        strSQL += ",tb1.J101202 as tb1_J101202"
        strSQL += ",tb1.J101203 as tb1_J101203"
        strSQL += ",tb1.J101204 as tb1_J101204"
        strSQL += ",tb1.J101205 as tb1_J101205"
        strSQL += ",tb1.J101206 as tb1_J101206"
        strSQL += ",tb1.J101207 as tb1_J101207"
        strSQL += ",tb1.J101208 as tb1_J101208"
        strSQL += ",tb1.J101209 as tb1_J101209"
        strSQL += ",tb1.J101210 as tb1_J101210"
        strSQL += ",tb1.J101211 as tb1_J101211"
        strSQL += ",tb1.J101212 as tb1_J101212"
        strSQL += ",tb1.J101213 as tb1_J101213"
        strSQL += ",tb1.J101214 as tb1_J101214"
        strSQL += ",tb1.J101215 as tb1_J101215"
        strSQL += ",tb1.J101301 as tb1_J101301"
        strSQL += ",tb1.J101302 as tb1_J101302"
        strSQL += ",tb1.J101303 as tb1_J101303"
        strSQL += ",tb1.J101304 as tb1_J101304"
        strSQL += ",tb1.J101305 as tb1_J101305"
        strSQL += ",tb1.J101306 as tb1_J101306"
        strSQL += ",tb1.J101307 as tb1_J101307"
        strSQL += ",tb1.J101308 as tb1_J101308"
        strSQL += ",tb1.J101309 as tb1_J101309"
        strSQL += ",tb1.J101310 as tb1_J101310"
        strSQL += ",tb1.J101311 as tb1_J101311"
        strSQL += ",tb1.J101312 as tb1_J101312"
        strSQL += ",tb1.J101313 as tb1_J101313"
        strSQL += ",tb1.J101314 as tb1_J101314"
        strSQL += ",tb1.J101315 as tb1_J101315"
        strSQL += ",tb1.J101401 as tb1_J101401"
        strSQL += ",tb1.J101402 as tb1_J101402"
        strSQL += ",tb1.J101403 as tb1_J101403"
        strSQL += ",tb1.J101404 as tb1_J101404"
        strSQL += ",tb1.J101405 as tb1_J101405"
        strSQL += ",tb1.J101406 as tb1_J101406"
        strSQL += ",tb1.J101407 as tb1_J101407"
        strSQL += ",tb1.J101408 as tb1_J101408"
        strSQL += ",tb1.J101409 as tb1_J101409"
        strSQL += ",tb1.J101410 as tb1_J101410"
        strSQL += ",tb1.J101411 as tb1_J101411"
        strSQL += ",tb1.J101412 as tb1_J101412"
        strSQL += ",tb1.J101413 as tb1_J101413"
        strSQL += ",tb1.J101414 as tb1_J101414"
        strSQL += ",tb1.J101415 as tb1_J101415"
        ' Group 15 slots, for example J101507, receive tb2.J0015 when DIV is 7. The slot number in
        ' every group always equals DIV.
        strSQL += ",tb1.J101501 as tb1_J101501"
        strSQL += ",tb1.J101502 as tb1_J101502"
        strSQL += ",tb1.J101503 as tb1_J101503"
        strSQL += ",tb1.J101504 as tb1_J101504"
        strSQL += ",tb1.J101505 as tb1_J101505"
        strSQL += ",tb1.J101506 as tb1_J101506"
        strSQL += ",tb1.J101507 as tb1_J101507"
        strSQL += ",tb1.J101508 as tb1_J101508"
        strSQL += ",tb1.J101509 as tb1_J101509"
        strSQL += ",tb1.J101510 as tb1_J101510"
        strSQL += ",tb1.J101511 as tb1_J101511"
        strSQL += ",tb1.J101512 as tb1_J101512"
        strSQL += ",tb1.J101513 as tb1_J101513"
        strSQL += ",tb1.J101514 as tb1_J101514"
        strSQL += ",tb1.J101515 as tb1_J101515"
        strSQL += ",tb1.J101601 as tb1_J101601"
        strSQL += ",tb1.J101602 as tb1_J101602"
        strSQL += ",tb1.J101603 as tb1_J101603"
        strSQL += ",tb1.J101604 as tb1_J101604"
        strSQL += ",tb1.J101605 as tb1_J101605"
        strSQL += ",tb1.J101606 as tb1_J101606"
        strSQL += ",tb1.J101607 as tb1_J101607"
        strSQL += ",tb1.J101608 as tb1_J101608"
        strSQL += ",tb1.J101609 as tb1_J101609"
        strSQL += ",tb1.J101610 as tb1_J101610"
        strSQL += ",tb1.J101611 as tb1_J101611"
        strSQL += ",tb1.J101612 as tb1_J101612"
        strSQL += ",tb1.J101613 as tb1_J101613"
        strSQL += ",tb1.J101614 as tb1_J101614"
        strSQL += ",tb1.J101615 as tb1_J101615"
        strSQL += ",tb1.J101701 as tb1_J101701"
        strSQL += ",tb1.J101702 as tb1_J101702"
        strSQL += ",tb1.J101703 as tb1_J101703"
        strSQL += ",tb1.J101704 as tb1_J101704"
        strSQL += ",tb1.J101705 as tb1_J101705"
        strSQL += ",tb1.J101706 as tb1_J101706"
        strSQL += ",tb1.J101707 as tb1_J101707"
        strSQL += ",tb1.J101708 as tb1_J101708"
        strSQL += ",tb1.J101709 as tb1_J101709"
        strSQL += ",tb1.J101710 as tb1_J101710"
        strSQL += ",tb1.J101711 as tb1_J101711"
        strSQL += ",tb1.J101712 as tb1_J101712"
        strSQL += ",tb1.J101713 as tb1_J101713"
        strSQL += ",tb1.J101714 as tb1_J101714"
        strSQL += ",tb1.J101715 as tb1_J101715"
        strSQL += ",tb1.J101801 as tb1_J101801"
        strSQL += ",tb1.J101802 as tb1_J101802"
        strSQL += ",tb1.J101803 as tb1_J101803"
        strSQL += ",tb1.J101804 as tb1_J101804"
        strSQL += ",tb1.J101805 as tb1_J101805"
        strSQL += ",tb1.J101806 as tb1_J101806"
        strSQL += ",tb1.J101807 as tb1_J101807"
        strSQL += ",tb1.J101808 as tb1_J101808"
        strSQL += ",tb1.J101809 as tb1_J101809"
        strSQL += ",tb1.J101810 as tb1_J101810"
        strSQL += ",tb1.J101811 as tb1_J101811"
        strSQL += ",tb1.J101812 as tb1_J101812"
        strSQL += ",tb1.J101813 as tb1_J101813"
        strSQL += ",tb1.J101814 as tb1_J101814"
        strSQL += ",tb1.J101815 as tb1_J101815"
        strSQL += ",tb1.J101901 as tb1_J101901"
        strSQL += ",tb1.J101902 as tb1_J101902"
        strSQL += ",tb1.J101903 as tb1_J101903"
        strSQL += ",tb1.J101904 as tb1_J101904"
        strSQL += ",tb1.J101905 as tb1_J101905"
        strSQL += ",tb1.J101906 as tb1_J101906"
        strSQL += ",tb1.J101907 as tb1_J101907"
        strSQL += ",tb1.J101908 as tb1_J101908"
        strSQL += ",tb1.J101909 as tb1_J101909"
        strSQL += ",tb1.J101910 as tb1_J101910"
        strSQL += ",tb1.J101911 as tb1_J101911"
        strSQL += ",tb1.J101912 as tb1_J101912"
        strSQL += ",tb1.J101913 as tb1_J101913"
        strSQL += ",tb1.J101914 as tb1_J101914"
        strSQL += ",tb1.J101915 as tb1_J101915"
        ' DIV chooses which of the fifteen slots in every group a source row fills. J0010 to J0019
        ' supply the ten values, one per group, so one source row fills one slot in each of the
        ' ten groups.
        strSQL += ",tb2.DIV as tb2_DIV"
        ' J0010 is the only source value written as a quoted string. J0011 to J0019 are written
        ' without quotes as numeric literals.
        strSQL += ",tb2.J0010 as tb2_J0010"
        strSQL += ",tb2.J0011 as tb2_J0011"
        strSQL += ",tb2.J0012 as tb2_J0012"
        strSQL += ",tb2.J0013 as tb2_J0013"
        strSQL += ",tb2.J0014 as tb2_J0014"
        strSQL += ",tb2.J0015 as tb2_J0015"
        strSQL += ",tb2.J0016 as tb2_J0016"
        strSQL += ",tb2.J0017 as tb2_J0017"
        strSQL += ",tb2.J0018 as tb2_J0018"
        strSQL += ",tb2.J0019 as tb2_J0019"
        ' tb1 is both the read side of the join and the table that the loop updates, so the values
        ' read here are the ones from before this method's own UPDATEs.
        strSQL += " from JISYFINP1 as tb1"
        ' Being an inner join, this keeps only JISYFINP1 rows that have at least one JISY08F11A
        ' partner with equal NENDO, TCD and HCD. A JISYFINP1 row with no partner is never updated.
        ' A row with several partners yields one joined row, and so one UPDATE, per partner.
        strSQL += " inner join JISY08F11A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV values outside 1 to 15 are dropped here. As a result, for an integer DIV each row
        ' that reaches the loop matches exactly one branch in each of the ten If groups, and so
        ' fills exactly ten slots.
        strSQL += " where tb2.DIV between 1 and 15"
        ' NENDO is quoted, with any single quote doubled. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inserted unquoted
        ' through ToString, so TCD is compared as a number and the global must have a text form
        ' that is a valid SQL literal. Ordering by DIV makes the updates run from DIV 1 upward.
        ' Rows that share a key and a DIV come in whatever order the server returns them, and the
        ' last one written wins.
        strSQL += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' ExecuteSql2 returns an open ODBC reader that the loop consumes row by row. If this
            ' call throws, MyReader stays Nothing, and the Finally block allows for that.
            MyReader = db.ExecuteSql2(strSQL, -1)
            ' With no joined rows the loop is skipped, nothing is updated, and the method still
            ' returns True.
            If MyReader.HasRows Then
                ' Each Read moves to the next joined row in ascending DIV order. The UPDATE for
                ' that row is sent before the next Read, so the writes happen in the same order as
                ' the rows are read.
                While MyReader.Read
                    ' One UPDATE is built per joined row. Setting NENDO to its own current value
                    ' gives the SET list a first entry, so every later assignment can begin with a
                    ' comma without treating the first one as a special case.
                    Dim strUpdate As String = "UPDATE JISYFINP1 SET "
                    ' Single quotes are doubled so that a NENDO containing an apostrophe stays
                    ' inside its string literal.
                    strUpdate += " NENDO =  '" + MyReader("tb1_NENDO").ToString.Replace("'", "''") + "'"
                    ' This is the text group: J0010 goes into J1010DD as a quoted literal.
                    ' MyReader returns Object, so the comparison with 1 is resolved at run time,
                    ' and the DIV column is read again for each of the 150 tests. A NULL J0010
                    ' becomes '' (an empty string, not NULL), because this part comes before
                    ' nullPos and is never passed through the NULL substitution.
                    If MyReader("tb2_DIV") = 1 Then
                        strUpdate += ",J101001 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 2 Then
                        strUpdate += ",J101002 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 3 Then
                        strUpdate += ",J101003 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 4 Then
                        strUpdate += ",J101004 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 5 Then
                        strUpdate += ",J101005 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 6 Then
                        strUpdate += ",J101006 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 7 Then
                        strUpdate += ",J101007 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 8 Then
                        strUpdate += ",J101008 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 9 Then
                        strUpdate += ",J101009 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 10 Then
                        strUpdate += ",J101010 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 11 Then
                        strUpdate += ",J101011 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 12 Then
                        strUpdate += ",J101012 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 13 Then
                        strUpdate += ",J101013 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 14 Then
                        strUpdate += ",J101014 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MyReader("tb2_DIV") = 15 Then
                        strUpdate += ",J101015 =  '" + MyReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' nullPos records the length of the string at the point where the unquoted
                    ' numeric assignments begin. Only the text after this point goes through the
                    ' NULL substitution, so a quoted J0010 value that happens to contain the text
                    ' "=  ," is never altered.
                    Dim nullPos As Integer = strUpdate.Length
                    ' Group 11 and the groups after it add values without quotes, so each value's
                    ' ToString form must read as a valid SQL number. ToString follows the current
                    ' culture, so a culture that uses a decimal comma would change the literal
                    ' that is sent. A NULL value leaves the assignment with nothing after its "=
                    ' ".
                    If MyReader("tb2_DIV") = 1 Then
                        strUpdate += ",J101101 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 2 Then
                        strUpdate += ",J101102 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 3 Then
                        strUpdate += ",J101103 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 4 Then
                        strUpdate += ",J101104 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 5 Then
                        strUpdate += ",J101105 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 6 Then
                        strUpdate += ",J101106 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 7 Then
                        strUpdate += ",J101107 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 8 Then
                        strUpdate += ",J101108 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 9 Then
                        strUpdate += ",J101109 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 10 Then
                        strUpdate += ",J101110 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 11 Then
                        strUpdate += ",J101111 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 12 Then
                        strUpdate += ",J101112 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 13 Then
                        strUpdate += ",J101113 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 14 Then
                        strUpdate += ",J101114 =  " + MyReader("tb2_J0011").ToString
                    End If
                    If MyReader("tb2_DIV") = 15 Then
                        strUpdate += ",J101115 =  " + MyReader("tb2_J0011").ToString
                    End If
                    ' Group 12 follows the same pattern: J0012 goes into J1012DD, so DIV 12 writes
                    ' J101212.
                    If MyReader("tb2_DIV") = 1 Then
                        strUpdate += ",J101201 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 2 Then
                        strUpdate += ",J101202 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 3 Then
                        strUpdate += ",J101203 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 4 Then
                        strUpdate += ",J101204 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 5 Then
                        strUpdate += ",J101205 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 6 Then
                        strUpdate += ",J101206 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 7 Then
                        strUpdate += ",J101207 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 8 Then
                        strUpdate += ",J101208 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 9 Then
                        strUpdate += ",J101209 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 10 Then
                        strUpdate += ",J101210 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 11 Then
                        strUpdate += ",J101211 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 12 Then
                        strUpdate += ",J101212 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 13 Then
                        strUpdate += ",J101213 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 14 Then
                        strUpdate += ",J101214 =  " + MyReader("tb2_J0012").ToString
                    End If
                    If MyReader("tb2_DIV") = 15 Then
                        strUpdate += ",J101215 =  " + MyReader("tb2_J0012").ToString
                    End If
                    ' Group 13: J0013 goes into J1013DD, so DIV 1 writes J101301.
                    If MyReader("tb2_DIV") = 1 Then
                        strUpdate += ",J101301 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 2 Then
                        strUpdate += ",J101302 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 3 Then
                        strUpdate += ",J101303 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 4 Then
                        strUpdate += ",J101304 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 5 Then
                        strUpdate += ",J101305 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 6 Then
                        strUpdate += ",J101306 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 7 Then
                        strUpdate += ",J101307 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 8 Then
                        strUpdate += ",J101308 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 9 Then
                        strUpdate += ",J101309 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 10 Then
                        strUpdate += ",J101310 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 11 Then
                        strUpdate += ",J101311 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 12 Then
                        strUpdate += ",J101312 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 13 Then
                        strUpdate += ",J101313 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 14 Then
                        strUpdate += ",J101314 =  " + MyReader("tb2_J0013").ToString
                    End If
                    If MyReader("tb2_DIV") = 15 Then
                        strUpdate += ",J101315 =  " + MyReader("tb2_J0013").ToString
                    End If
                    ' Group 14: J0014 goes into J1014DD, so DIV 7 writes J101407.
                    If MyReader("tb2_DIV") = 1 Then
                        strUpdate += ",J101401 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 2 Then
                        strUpdate += ",J101402 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 3 Then
                        strUpdate += ",J101403 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 4 Then
                        strUpdate += ",J101404 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 5 Then
                        strUpdate += ",J101405 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 6 Then
                        strUpdate += ",J101406 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 7 Then
                        strUpdate += ",J101407 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 8 Then
                        strUpdate += ",J101408 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 9 Then
                        strUpdate += ",J101409 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 10 Then
                        strUpdate += ",J101410 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 11 Then
                        strUpdate += ",J101411 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 12 Then
                        strUpdate += ",J101412 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 13 Then
                        strUpdate += ",J101413 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 14 Then
                        strUpdate += ",J101414 =  " + MyReader("tb2_J0014").ToString
                    End If
                    If MyReader("tb2_DIV") = 15 Then
                        strUpdate += ",J101415 =  " + MyReader("tb2_J0014").ToString
                    End If
                    ' Group 15: J0015 goes into J1015DD. The pattern relies on exactly two spaces
                    ' after each equals sign, because the later NULL substitution searches for
                    ' that exact text.
                    If MyReader("tb2_DIV") = 1 Then
                        strUpdate += ",J101501 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 2 Then
                        strUpdate += ",J101502 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 3 Then
                        strUpdate += ",J101503 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 4 Then
                        strUpdate += ",J101504 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 5 Then
                        strUpdate += ",J101505 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 6 Then
                        strUpdate += ",J101506 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 7 Then
                        strUpdate += ",J101507 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 8 Then
                        strUpdate += ",J101508 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 9 Then
                        strUpdate += ",J101509 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 10 Then
                        strUpdate += ",J101510 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 11 Then
                        strUpdate += ",J101511 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 12 Then
                        strUpdate += ",J101512 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 13 Then
                        strUpdate += ",J101513 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 14 Then
                        strUpdate += ",J101514 =  " + MyReader("tb2_J0015").ToString
                    End If
                    If MyReader("tb2_DIV") = 15 Then
                        strUpdate += ",J101515 =  " + MyReader("tb2_J0015").ToString
                    End If
                    ' Group 16: J0016 goes into J1016DD, so DIV 15 writes J101615.
                    If MyReader("tb2_DIV") = 1 Then
                        strUpdate += ",J101601 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 2 Then
                        strUpdate += ",J101602 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 3 Then
                        strUpdate += ",J101603 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 4 Then
                        strUpdate += ",J101604 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 5 Then
                        strUpdate += ",J101605 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 6 Then
                        strUpdate += ",J101606 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 7 Then
                        strUpdate += ",J101607 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 8 Then
                        strUpdate += ",J101608 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 9 Then
                        strUpdate += ",J101609 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 10 Then
                        strUpdate += ",J101610 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 11 Then
                        strUpdate += ",J101611 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 12 Then
                        strUpdate += ",J101612 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 13 Then
                        strUpdate += ",J101613 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 14 Then
                        strUpdate += ",J101614 =  " + MyReader("tb2_J0016").ToString
                    End If
                    If MyReader("tb2_DIV") = 15 Then
                        strUpdate += ",J101615 =  " + MyReader("tb2_J0016").ToString
                    End If
                    ' Group 17: J0017 goes into J1017DD, so DIV 10 writes J101710.
                    If MyReader("tb2_DIV") = 1 Then
                        strUpdate += ",J101701 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 2 Then
                        strUpdate += ",J101702 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 3 Then
                        strUpdate += ",J101703 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 4 Then
                        strUpdate += ",J101704 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 5 Then
                        strUpdate += ",J101705 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 6 Then
                        strUpdate += ",J101706 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 7 Then
                        strUpdate += ",J101707 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 8 Then
                        strUpdate += ",J101708 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 9 Then
                        strUpdate += ",J101709 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 10 Then
                        strUpdate += ",J101710 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 11 Then
                        strUpdate += ",J101711 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 12 Then
                        strUpdate += ",J101712 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 13 Then
                        strUpdate += ",J101713 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 14 Then
                        strUpdate += ",J101714 =  " + MyReader("tb2_J0017").ToString
                    End If
                    If MyReader("tb2_DIV") = 15 Then
                        strUpdate += ",J101715 =  " + MyReader("tb2_J0017").ToString
                    End If
                    ' Group 18: J0018 goes into J1018DD, so DIV 4 writes J101804.
                    If MyReader("tb2_DIV") = 1 Then
                        strUpdate += ",J101801 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 2 Then
                        strUpdate += ",J101802 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 3 Then
                        strUpdate += ",J101803 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 4 Then
                        strUpdate += ",J101804 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 5 Then
                        strUpdate += ",J101805 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 6 Then
                        strUpdate += ",J101806 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 7 Then
                        strUpdate += ",J101807 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 8 Then
                        strUpdate += ",J101808 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 9 Then
                        strUpdate += ",J101809 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 10 Then
                        strUpdate += ",J101810 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 11 Then
                        strUpdate += ",J101811 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 12 Then
                        strUpdate += ",J101812 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 13 Then
                        strUpdate += ",J101813 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 14 Then
                        strUpdate += ",J101814 =  " + MyReader("tb2_J0018").ToString
                    End If
                    If MyReader("tb2_DIV") = 15 Then
                        strUpdate += ",J101815 =  " + MyReader("tb2_J0018").ToString
                    End If
                    ' Group 19 is the last group, so its assignment is the one that ends the
                    ' string. For this reason the substitution that follows first appends a comma,
                    ' so that a NULL in this final group still matches the "=  ," pattern.
                    If MyReader("tb2_DIV") = 1 Then
                        strUpdate += ",J101901 =  " + MyReader("tb2_J0019").ToString
                    End If
                    If MyReader("tb2_DIV") = 2 Then
                        strUpdate += ",J101902 =  " + MyReader("tb2_J0019").ToString
                    End If
                    If MyReader("tb2_DIV") = 3 Then
                        strUpdate += ",J101903 =  " + MyReader("tb2_J0019").ToString
                    End If
                    If MyReader("tb2_DIV") = 4 Then
                        strUpdate += ",J101904 =  " + MyReader("tb2_J0019").ToString
                    End If
                    If MyReader("tb2_DIV") = 5 Then
                        strUpdate += ",J101905 =  " + MyReader("tb2_J0019").ToString
                    End If
                    If MyReader("tb2_DIV") = 6 Then
                        strUpdate += ",J101906 =  " + MyReader("tb2_J0019").ToString
                    End If
                    If MyReader("tb2_DIV") = 7 Then
                        strUpdate += ",J101907 =  " + MyReader("tb2_J0019").ToString
                    End If
                    If MyReader("tb2_DIV") = 8 Then
                        strUpdate += ",J101908 =  " + MyReader("tb2_J0019").ToString
                    End If
                    If MyReader("tb2_DIV") = 9 Then
                        strUpdate += ",J101909 =  " + MyReader("tb2_J0019").ToString
                    End If
                    If MyReader("tb2_DIV") = 10 Then
                        strUpdate += ",J101910 =  " + MyReader("tb2_J0019").ToString
                    End If
                    If MyReader("tb2_DIV") = 11 Then
                        strUpdate += ",J101911 =  " + MyReader("tb2_J0019").ToString
                    End If
                    If MyReader("tb2_DIV") = 12 Then
                        strUpdate += ",J101912 =  " + MyReader("tb2_J0019").ToString
                    End If
                    If MyReader("tb2_DIV") = 13 Then
                        strUpdate += ",J101913 =  " + MyReader("tb2_J0019").ToString
                    End If
                    If MyReader("tb2_DIV") = 14 Then
                        strUpdate += ",J101914 =  " + MyReader("tb2_J0019").ToString
                    End If
                    ' Worked example: take DIV 3 with J0011 = 5, J0012 NULL and J0019 NULL. The
                    ' text after nullPos becomes ",J101103 =  5,J101203 =  ,...,J101903 =  ". With
                    ' a comma appended it ends in "J101903 =  ,". The Replace step then gives
                    ' "J101203 =  NULL," and "J101903 =  NULL,". TrimEnd removes the final comma,
                    ' which leaves a valid SET list.
                    If MyReader("tb2_DIV") = 15 Then
                        strUpdate += ",J101915 =  " + MyReader("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strUpdate = strUpdate.Substring(0, nullPos) & (strUpdate.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the current row's tb1 NENDO, TCD and HCD, so the
                    ' update touches only JISYFINP1 rows with that key. NENDO is quoted and
                    ' escaped, while TCD and HCD are added unquoted and compared as numbers.
                    strUpdate += " where NENDO = '" & MyReader("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & MyReader("tb1_TCD") & " and HCD = " & MyReader("tb1_HCD") & ";"
                    ' Each UPDATE is sent while MyReader is still open on the current joined row,
                    ' and the loop reads the next row only after this call returns. An exception
                    ' raised here ends the loop at once, and the remaining rows are not written by
                    ' this call of the method.
                    db.ExecuteSql(strUpdate, -1)
                End While
            End If

            ' This line is reached only when every joined row's UPDATE has run without an
            ' exception, including the case where there were no rows.
            J07015FS5 = True
        Catch ex As Exception
            ' Any exception is rethrown with the method name added in front of its message and the
            ' original kept as InnerException. This covers the query, a column lookup, a
            ' late-bound comparison and each UPDATE, so callers can tell that the failure happened
            ' inside this routine.
            Throw New Exception("J07015FS5 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw. The Nothing check covers
            ' the case where ExecuteSql2 failed before any reader was assigned.
            If Not MyReader Is Nothing Then MyReader.Dispose()
        End Try

    End Function
End Class

' Copies per-division values from JISY08F41C into the matching JISYFINP1 rows, selected by the
' NENDO value gﾈﾝﾄﾞ and the TCD value gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07043FS5 reads the inner join of the two
' tables on NENDO, TCD and HCD through db.ExecuteSql2. For each joined row it builds one UPDATE
' and runs it through db.ExecuteSql. That UPDATE writes the ten source columns J0010 to J0019 into
' the ten target columns whose last digits equal the row's DIV. The shared db object and both
' globals must be set before the call, and any failure is rethrown with the method name in front.
Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been written back. It never returns False, because
    ''' flag becomes True at the end of the Try and every failure leaves through the rethrow in the
    ''' Catch. When there are no matching rows, nothing is updated and the result is still True.
    ''' </summary>
    Public Function J07043FS5() As Boolean

        ' Declared outside the Try so the Finally block can dispose it even when a later update
        ' throws. It stays Nothing if the query itself fails.
        Dim oReader As Odbc.OdbcDataReader = Nothing
        Dim flag As Boolean = False

        ' The SELECT is assembled piece by piece, and every column gets an alias prefixed with
        ' tb1_ or tb2_. The reader below looks columns up only by these aliased names, such as
        ' tb1_NENDO or tb2_J0010, so an alias changed here must be changed there too.
        Dim sql As String = "select "

        ' tb1_NENDO, tb1_TCD and tb1_HCD are read back for each row to build the WHERE clause of
        ' its UPDATE.
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        ' Target columns follow the pattern J101kdd, where the digit k (0 to 9) matches the source
        ' column J001k and dd is a two-digit division number from 01 to 15. The UPDATE below
        ' writes only dd 01 to 09, since DIV is limited to 1 to 9.
        sql = sql & ",tb1.J101001 as tb1_J101001"
        sql = sql & ",tb1.J101002 as tb1_J101002"
        sql = sql & ",tb1.J101003 as tb1_J101003"
        sql = sql & ",tb1.J101004 as tb1_J101004"
        sql = sql & ",tb1.J101005 as tb1_J101005"
        sql = sql & ",tb1.J101006 as tb1_J101006"
        sql = sql & ",tb1.J101007 as tb1_J101007"
        sql = sql & ",tb1.J101008 as tb1_J101008"
        sql = sql & ",tb1.J101009 as tb1_J101009"
        sql = sql & ",tb1.J101010 as tb1_J101010"
        sql = sql & ",tb1.J101011 as tb1_J101011"
        sql = sql & ",tb1.J101012 as tb1_J101012"
        sql = sql & ",tb1.J101013 as tb1_J101013"
        sql = sql & ",tb1.J101014 as tb1_J101014"
        sql = sql & ",tb1.J101015 as tb1_J101015"
        sql = sql & ",tb1.J101101 as tb1_J101101"
        sql = sql & ",tb1.J101102 as tb1_J101102"
        sql = sql & ",tb1.J101103 as tb1_J101103"
        sql = sql & ",tb1.J101104 as tb1_J101104"
        sql = sql & ",tb1.J101105 as tb1_J101105"
        sql = sql & ",tb1.J101106 as tb1_J101106"
        sql = sql & ",tb1.J101107 as tb1_J101107"
        sql = sql & ",tb1.J101108 as tb1_J101108"
        sql = sql & ",tb1.J101109 as tb1_J101109"
        sql = sql & ",tb1.J101110 as tb1_J101110"
        sql = sql & ",tb1.J101111 as tb1_J101111"
        sql = sql & ",tb1.J101112 as tb1_J101112"
        sql = sql & ",tb1.J101113 as tb1_J101113"
        sql = sql & ",tb1.J101114 as tb1_J101114"
        sql = sql & ",tb1.J101115 as tb1_J101115"
        sql = sql & ",tb1.J101201 as tb1_J101201"
        sql = sql & ",tb1.J101202 as tb1_J101202"
        sql = sql & ",tb1.J101203 as tb1_J101203"
        sql = sql & ",tb1.J101204 as tb1_J101204"
        sql = sql & ",tb1.J101205 as tb1_J101205"
        sql = sql & ",tb1.J101206 as tb1_J101206"
        sql = sql & ",tb1.J101207 as tb1_J101207"
        sql = sql & ",tb1.J101208 as tb1_J101208"
        sql = sql & ",tb1.J101209 as tb1_J101209"
        sql = sql & ",tb1.J101210 as tb1_J101210"
        sql = sql & ",tb1.J101211 as tb1_J101211"
        sql = sql & ",tb1.J101212 as tb1_J101212"
        sql = sql & ",tb1.J101213 as tb1_J101213"
        sql = sql & ",tb1.J101214 as tb1_J101214"
        sql = sql & ",tb1.J101215 as tb1_J101215"
        sql = sql & ",tb1.J101301 as tb1_J101301"
        sql = sql & ",tb1.J101302 as tb1_J101302"
        sql = sql & ",tb1.J101303 as tb1_J101303"
        sql = sql & ",tb1.J101304 as tb1_J101304"
        sql = sql & ",tb1.J101305 as tb1_J101305"
        sql = sql & ",tb1.J101306 as tb1_J101306"
        sql = sql & ",tb1.J101307 as tb1_J101307"
        sql = sql & ",tb1.J101308 as tb1_J101308"
        sql = sql & ",tb1.J101309 as tb1_J101309"
        sql = sql & ",tb1.J101310 as tb1_J101310"
        sql = sql & ",tb1.J101311 as tb1_J101311"
        sql = sql & ",tb1.J101312 as tb1_J101312"
        sql = sql & ",tb1.J101313 as tb1_J101313"
        sql = sql & ",tb1.J101314 as tb1_J101314"
        sql = sql & ",tb1.J101315 as tb1_J101315"
        sql = sql & ",tb1.J101401 as tb1_J101401"
        sql = sql & ",tb1.J101402 as tb1_J101402"
        sql = sql & ",tb1.J101403 as tb1_J101403"
        sql = sql & ",tb1.J101404 as tb1_J101404"
        sql = sql & ",tb1.J101405 as tb1_J101405"
        sql = sql & ",tb1.J101406 as tb1_J101406"
        sql = sql & ",tb1.J101407 as tb1_J101407"
        sql = sql & ",tb1.J101408 as tb1_J101408"
        sql = sql & ",tb1.J101409 as tb1_J101409"
        sql = sql & ",tb1.J101410 as tb1_J101410"
        sql = sql & ",tb1.J101411 as tb1_J101411"
        sql = sql & ",tb1.J101412 as tb1_J101412"
        sql = sql & ",tb1.J101413 as tb1_J101413"
        sql = sql & ",tb1.J101414 as tb1_J101414"
        sql = sql & ",tb1.J101415 as tb1_J101415"
        sql = sql & ",tb1.J101501 as tb1_J101501"
        sql = sql & ",tb1.J101502 as tb1_J101502"
        sql = sql & ",tb1.J101503 as tb1_J101503"
        sql = sql & ",tb1.J101504 as tb1_J101504"
        sql = sql & ",tb1.J101505 as tb1_J101505"
        sql = sql & ",tb1.J101506 as tb1_J101506"
        sql = sql & ",tb1.J101507 as tb1_J101507"
        sql = sql & ",tb1.J101508 as tb1_J101508"
        sql = sql & ",tb1.J101509 as tb1_J101509"
        sql = sql & ",tb1.J101510 as tb1_J101510"
        sql = sql & ",tb1.J101511 as tb1_J101511"
        sql = sql & ",tb1.J101512 as tb1_J101512"
        sql = sql & ",tb1.J101513 as tb1_J101513"
        sql = sql & ",tb1.J101514 as tb1_J101514"
        sql = sql & ",tb1.J101515 as tb1_J101515"
        sql = sql & ",tb1.J101601 as tb1_J101601"
        sql = sql & ",tb1.J101602 as tb1_J101602"
        sql = sql & ",tb1.J101603 as tb1_J101603"
        sql = sql & ",tb1.J101604 as tb1_J101604"
        sql = sql & ",tb1.J101605 as tb1_J101605"
        sql = sql & ",tb1.J101606 as tb1_J101606"
        sql = sql & ",tb1.J101607 as tb1_J101607"
        sql = sql & ",tb1.J101608 as tb1_J101608"
        sql = sql & ",tb1.J101609 as tb1_J101609"
        sql = sql & ",tb1.J101610 as tb1_J101610"
        sql = sql & ",tb1.J101611 as tb1_J101611"
        sql = sql & ",tb1.J101612 as tb1_J101612"
        sql = sql & ",tb1.J101613 as tb1_J101613"
        sql = sql & ",tb1.J101614 as tb1_J101614"
        sql = sql & ",tb1.J101615 as tb1_J101615"
        sql = sql & ",tb1.J101701 as tb1_J101701"
        sql = sql & ",tb1.J101702 as tb1_J101702"
        sql = sql & ",tb1.J101703 as tb1_J101703"
        sql = sql & ",tb1.J101704 as tb1_J101704"
        sql = sql & ",tb1.J101705 as tb1_J101705"
        sql = sql & ",tb1.J101706 as tb1_J101706"
        sql = sql & ",tb1.J101707 as tb1_J101707"
        sql = sql & ",tb1.J101708 as tb1_J101708"
        sql = sql & ",tb1.J101709 as tb1_J101709"
        sql = sql & ",tb1.J101710 as tb1_J101710"
        sql = sql & ",tb1.J101711 as tb1_J101711"
        sql = sql & ",tb1.J101712 as tb1_J101712"
        sql = sql & ",tb1.J101713 as tb1_J101713"
        sql = sql & ",tb1.J101714 as tb1_J101714"
        sql = sql & ",tb1.J101715 as tb1_J101715"
        sql = sql & ",tb1.J101801 as tb1_J101801"
        sql = sql & ",tb1.J101802 as tb1_J101802"
        sql = sql & ",tb1.J101803 as tb1_J101803"
        sql = sql & ",tb1.J101804 as tb1_J101804"
        sql = sql & ",tb1.J101805 as tb1_J101805"
        sql = sql & ",tb1.J101806 as tb1_J101806"
        sql = sql & ",tb1.J101807 as tb1_J101807"
        sql = sql & ",tb1.J101808 as tb1_J101808"
        sql = sql & ",tb1.J101809 as tb1_J101809"
        sql = sql & ",tb1.J101810 as tb1_J101810"
        sql = sql & ",tb1.J101811 as tb1_J101811"
        sql = sql & ",tb1.J101812 as tb1_J101812"
        sql = sql & ",tb1.J101813 as tb1_J101813"
        sql = sql & ",tb1.J101814 as tb1_J101814"
        sql = sql & ",tb1.J101815 as tb1_J101815"
        sql = sql & ",tb1.J101901 as tb1_J101901"
        sql = sql & ",tb1.J101902 as tb1_J101902"
        sql = sql & ",tb1.J101903 as tb1_J101903"
        sql = sql & ",tb1.J101904 as tb1_J101904"
        sql = sql & ",tb1.J101905 as tb1_J101905"
        sql = sql & ",tb1.J101906 as tb1_J101906"
        sql = sql & ",tb1.J101907 as tb1_J101907"
        sql = sql & ",tb1.J101908 as tb1_J101908"
        sql = sql & ",tb1.J101909 as tb1_J101909"
        sql = sql & ",tb1.J101910 as tb1_J101910"
        sql = sql & ",tb1.J101911 as tb1_J101911"
        sql = sql & ",tb1.J101912 as tb1_J101912"
        sql = sql & ",tb1.J101913 as tb1_J101913"
        sql = sql & ",tb1.J101914 as tb1_J101914"
        sql = sql & ",tb1.J101915 as tb1_J101915"
        ' tb2_DIV chooses which target column in each group a joined row writes. tb2_J0010 to
        ' tb2_J0019 are the ten values it writes.
        sql = sql & ",tb2.DIV as tb2_DIV"
        sql = sql & ",tb2.J0010 as tb2_J0010"
        sql = sql & ",tb2.J0011 as tb2_J0011"
        sql = sql & ",tb2.J0012 as tb2_J0012"
        sql = sql & ",tb2.J0013 as tb2_J0013"
        sql = sql & ",tb2.J0014 as tb2_J0014"
        sql = sql & ",tb2.J0015 as tb2_J0015"
        sql = sql & ",tb2.J0016 as tb2_J0016"
        sql = sql & ",tb2.J0017 as tb2_J0017"
        sql = sql & ",tb2.J0018 as tb2_J0018"
        sql = sql & ",tb2.J0019 as tb2_J0019"
        ' tb1 is the table being updated and tb2 supplies the values. Both are addressed by these
        ' aliases throughout the column list.
        sql = sql & " from JISYFINP1 as tb1"
        ' JISYFINP1 rows without a JISY08F41C partner on all three keys drop out of the inner join
        ' and are left untouched. A JISYFINP1 row with several partner rows appears once per
        ' partner, and each appearance produces its own UPDATE of the same target row.
        sql = sql & " inner join JISY08F41C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Restricts DIV to 1 to 9, exactly the values the If chains below handle, so every fetched
        ' row writes a full set of assignments. A NULL DIV fails the BETWEEN test and is excluded.
        sql = sql & " where tb2.DIV between 1 and 9"
        ' NENDO is compared as a quoted string with embedded single quotes doubled, while TCD is
        ' inserted bare as the text from ToString. Ordering by DIV makes the updates for one
        ' target row arrive in ascending DIV order. Different DIVs write disjoint columns, so
        ' earlier updates are not overwritten by later ones.
        sql = sql & " and tb1.NENDO = '" & CStr(gﾈﾝﾄﾞ).Replace("'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try

            ' The reader stays open for the whole loop, so each UPDATE below runs while rows of
            ' this SELECT are still being read.
            oReader = db.ExecuteSql2(sql, -1)

            ' With no joined rows the loop is skipped entirely, and execution still reaches flag =
            ' True.
            If oReader.HasRows = True Then

                ' Each iteration handles one joined row, identified by the key tb1_NENDO, tb1_TCD,
                ' tb1_HCD plus its tb2_DIV.
                While oReader.Read

                    ' One UPDATE statement is built per joined row. The SET list starts by
                    ' assigning NENDO its own current value, which leaves the key unchanged but
                    ' gives the list a first item. Every later assignment can therefore simply
                    ' begin with a comma.
                    Dim up_sql As String = "UPDATE JISYFINP1 SET "
                    ' Uses the same quote-doubling as the WHERE clause, so the value written back
                    ' is identical to the value matched.
                    up_sql += " NENDO =  " & "'" & oReader("tb1_NENDO").ToString.Replace("'", "''") & "'"

                    ' Exactly one of these nine tests matches, because DIV is 1 to 9. J0010 goes
                    ' into J1010dd with dd equal to DIV; for example, DIV 4 writes J101004. This
                    ' value is quoted, so an empty source value is stored as an empty string
                    ' rather than NULL.
                    If oReader("tb2_DIV") = 1 Then
                        up_sql += ",J101001 =  " & "'" & oReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If

                    If oReader("tb2_DIV") = 2 Then
                        up_sql += ",J101002 =  " & "'" & oReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If

                    If oReader("tb2_DIV") = 3 Then
                        up_sql += ",J101003 =  " & "'" & oReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If

                    If oReader("tb2_DIV") = 4 Then
                        up_sql += ",J101004 =  " & "'" & oReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If

                    If oReader("tb2_DIV") = 5 Then
                        up_sql += ",J101005 =  " & "'" & oReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If

                    If oReader("tb2_DIV") = 6 Then
                        up_sql += ",J101006 =  " & "'" & oReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If

                    If oReader("tb2_DIV") = 7 Then
                        up_sql += ",J101007 =  " & "'" & oReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If

                    If oReader("tb2_DIV") = 8 Then
                        up_sql += ",J101008 =  " & "'" & oReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If

                    If oReader("tb2_DIV") = 9 Then
                        up_sql += ",J101009 =  " & "'" & oReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If

                    ' nullPos marks where the quoted J0010 assignment ends and the unquoted
                    ' assignments begin. Only the text from here on is scanned after the chains: a
                    ' comma is appended, each "=  ," (an empty value) becomes "=  NULL,", and
                    ' trailing commas are trimmed again. For example, ",J101103 =  ,J101203 =  5"
                    ' becomes ",J101103 =  NULL,J101203 =  5". The quoted part before nullPos is
                    ' excluded, so '' there stays as written.
                    Dim nullPos As Integer = up_sql.Length
                    ' For DIV d, J001k goes into J101k0d for k = 1 to 9. For example, DIV 3 writes
                    ' J0011 to J101103, J0012 to J101203 and so on up to J0019 to J101903. These
                    ' values are not quoted, so whatever ToString produces becomes a literal in
                    ' the SQL text.
                    If oReader("tb2_DIV") = 1 Then
                        ' The two spaces in "=  " are what the NULL substitution searches for.
                        ' Changing them in any of these templates would leave an empty value as a
                        ' bare "=" in the SQL.
                        up_sql += ",J101101 =  " & oReader("tb2_J0011").ToString
                    End If

                    If oReader("tb2_DIV") = 2 Then
                        up_sql += ",J101102 =  " & oReader("tb2_J0011").ToString
                    End If

                    If oReader("tb2_DIV") = 3 Then
                        up_sql += ",J101103 =  " & oReader("tb2_J0011").ToString
                    End If

                    If oReader("tb2_DIV") = 4 Then
                        up_sql += ",J101104 =  " & oReader("tb2_J0011").ToString
                    End If

                    If oReader("tb2_DIV") = 5 Then
                        up_sql += ",J101105 =  " & oReader("tb2_J0011").ToString
                    End If

                    If oReader("tb2_DIV") = 6 Then
                        up_sql += ",J101106 =  " & oReader("tb2_J0011").ToString
                    End If

                    If oReader("tb2_DIV") = 7 Then
                        up_sql += ",J101107 =  " & oReader("tb2_J0011").ToString
                    End If

                    If oReader("tb2_DIV") = 8 Then
                        up_sql += ",J101108 =  " & oReader("tb2_J0011").ToString
                    End If

                    If oReader("tb2_DIV") = 9 Then
                        up_sql += ",J101109 =  " & oReader("tb2_J0011").ToString
                    End If

                    ' J0012 goes into the J1012 group, with the column again chosen by DIV. For
                    ' DIV 9, that is J101209.
                    If oReader("tb2_DIV") = 1 Then
                        up_sql += ",J101201 =  " & oReader("tb2_J0012").ToString
                    End If

                    If oReader("tb2_DIV") = 2 Then
                        up_sql += ",J101202 =  " & oReader("tb2_J0012").ToString
                    End If

                    If oReader("tb2_DIV") = 3 Then
                        up_sql += ",J101203 =  " & oReader("tb2_J0012").ToString
                    End If

                    If oReader("tb2_DIV") = 4 Then
                        up_sql += ",J101204 =  " & oReader("tb2_J0012").ToString
                    End If

                    If oReader("tb2_DIV") = 5 Then
                        up_sql += ",J101205 =  " & oReader("tb2_J0012").ToString
                    End If

                    If oReader("tb2_DIV") = 6 Then
                        up_sql += ",J101206 =  " & oReader("tb2_J0012").ToString
                    End If

                    If oReader("tb2_DIV") = 7 Then
                        up_sql += ",J101207 =  " & oReader("tb2_J0012").ToString
                    End If

                    If oReader("tb2_DIV") = 8 Then
                        up_sql += ",J101208 =  " & oReader("tb2_J0012").ToString
                    End If

                    If oReader("tb2_DIV") = 9 Then
                        up_sql += ",J101209 =  " & oReader("tb2_J0012").ToString
                    End If

                    ' J0013 goes into the J1013 group. As in every group, only the one column
                    ' whose last digits equal DIV is added.
                    If oReader("tb2_DIV") = 1 Then
                        up_sql += ",J101301 =  " & oReader("tb2_J0013").ToString
                    End If

                    If oReader("tb2_DIV") = 2 Then
                        up_sql += ",J101302 =  " & oReader("tb2_J0013").ToString
                    End If

                    If oReader("tb2_DIV") = 3 Then
                        up_sql += ",J101303 =  " & oReader("tb2_J0013").ToString
                    End If

                    If oReader("tb2_DIV") = 4 Then
                        up_sql += ",J101304 =  " & oReader("tb2_J0013").ToString
                    End If

                    If oReader("tb2_DIV") = 5 Then
                        up_sql += ",J101305 =  " & oReader("tb2_J0013").ToString
                    End If

                    If oReader("tb2_DIV") = 6 Then
                        up_sql += ",J101306 =  " & oReader("tb2_J0013").ToString
                    End If

                    If oReader("tb2_DIV") = 7 Then
                        up_sql += ",J101307 =  " & oReader("tb2_J0013").ToString
                    End If

                    If oReader("tb2_DIV") = 8 Then
                        up_sql += ",J101308 =  " & oReader("tb2_J0013").ToString
                    End If

                    If oReader("tb2_DIV") = 9 Then
                        up_sql += ",J101309 =  " & oReader("tb2_J0013").ToString
                    End If

                    ' J0014 goes into the J1014 group. An empty value here also becomes NULL,
                    ' because it lies after nullPos.
                    If oReader("tb2_DIV") = 1 Then
                        up_sql += ",J101401 =  " & oReader("tb2_J0014").ToString
                    End If

                    If oReader("tb2_DIV") = 2 Then
                        up_sql += ",J101402 =  " & oReader("tb2_J0014").ToString
                    End If

                    If oReader("tb2_DIV") = 3 Then
                        up_sql += ",J101403 =  " & oReader("tb2_J0014").ToString
                    End If

                    If oReader("tb2_DIV") = 4 Then
                        up_sql += ",J101404 =  " & oReader("tb2_J0014").ToString
                    End If

                    If oReader("tb2_DIV") = 5 Then
                        up_sql += ",J101405 =  " & oReader("tb2_J0014").ToString
                    End If

                    If oReader("tb2_DIV") = 6 Then
                        up_sql += ",J101406 =  " & oReader("tb2_J0014").ToString
                    End If

                    If oReader("tb2_DIV") = 7 Then
                        up_sql += ",J101407 =  " & oReader("tb2_J0014").ToString
                    End If

                    If oReader("tb2_DIV") = 8 Then
                        up_sql += ",J101408 =  " & oReader("tb2_J0014").ToString
                    End If

                    If oReader("tb2_DIV") = 9 Then
                        up_sql += ",J101409 =  " & oReader("tb2_J0014").ToString
                    End If

                    ' J0015 goes into the J1015 group, following the same DIV-to-column rule.
                    If oReader("tb2_DIV") = 1 Then
                        up_sql += ",J101501 =  " & oReader("tb2_J0015").ToString
                    End If

                    If oReader("tb2_DIV") = 2 Then
                        up_sql += ",J101502 =  " & oReader("tb2_J0015").ToString
                    End If

                    If oReader("tb2_DIV") = 3 Then
                        up_sql += ",J101503 =  " & oReader("tb2_J0015").ToString
                    End If

                    If oReader("tb2_DIV") = 4 Then
                        up_sql += ",J101504 =  " & oReader("tb2_J0015").ToString
                    End If

                    If oReader("tb2_DIV") = 5 Then
                        up_sql += ",J101505 =  " & oReader("tb2_J0015").ToString
                    End If

                    If oReader("tb2_DIV") = 6 Then
                        up_sql += ",J101506 =  " & oReader("tb2_J0015").ToString
                    End If

                    If oReader("tb2_DIV") = 7 Then
                        up_sql += ",J101507 =  " & oReader("tb2_J0015").ToString
                    End If

                    If oReader("tb2_DIV") = 8 Then
                        up_sql += ",J101508 =  " & oReader("tb2_J0015").ToString
                    End If

                    If oReader("tb2_DIV") = 9 Then
                        up_sql += ",J101509 =  " & oReader("tb2_J0015").ToString
                    End If

                    ' J0016 goes into the J1016 group, following the same DIV-to-column rule.
                    If oReader("tb2_DIV") = 1 Then
                        up_sql += ",J101601 =  " & oReader("tb2_J0016").ToString
                    End If

                    If oReader("tb2_DIV") = 2 Then
                        up_sql += ",J101602 =  " & oReader("tb2_J0016").ToString
                    End If

                    If oReader("tb2_DIV") = 3 Then
                        up_sql += ",J101603 =  " & oReader("tb2_J0016").ToString
                    End If

                    If oReader("tb2_DIV") = 4 Then
                        up_sql += ",J101604 =  " & oReader("tb2_J0016").ToString
                    End If

                    If oReader("tb2_DIV") = 5 Then
                        up_sql += ",J101605 =  " & oReader("tb2_J0016").ToString
                    End If

                    If oReader("tb2_DIV") = 6 Then
                        up_sql += ",J101606 =  " & oReader("tb2_J0016").ToString
                    End If

                    If oReader("tb2_DIV") = 7 Then
                        up_sql += ",J101607 =  " & oReader("tb2_J0016").ToString
                    End If

                    If oReader("tb2_DIV") = 8 Then
                        up_sql += ",J101608 =  " & oReader("tb2_J0016").ToString
                    End If

                    If oReader("tb2_DIV") = 9 Then
                        up_sql += ",J101609 =  " & oReader("tb2_J0016").ToString
                    End If

                    ' J0017 goes into the J1017 group, following the same DIV-to-column rule.
                    If oReader("tb2_DIV") = 1 Then
                        up_sql += ",J101701 =  " & oReader("tb2_J0017").ToString
                    End If

                    If oReader("tb2_DIV") = 2 Then
                        up_sql += ",J101702 =  " & oReader("tb2_J0017").ToString
                    End If

                    If oReader("tb2_DIV") = 3 Then
                        up_sql += ",J101703 =  " & oReader("tb2_J0017").ToString
                    End If

                    If oReader("tb2_DIV") = 4 Then
                        up_sql += ",J101704 =  " & oReader("tb2_J0017").ToString
                    End If

                    If oReader("tb2_DIV") = 5 Then
                        up_sql += ",J101705 =  " & oReader("tb2_J0017").ToString
                    End If

                    If oReader("tb2_DIV") = 6 Then
                        up_sql += ",J101706 =  " & oReader("tb2_J0017").ToString
                    End If

                    If oReader("tb2_DIV") = 7 Then
                        up_sql += ",J101707 =  " & oReader("tb2_J0017").ToString
                    End If

                    If oReader("tb2_DIV") = 8 Then
                        up_sql += ",J101708 =  " & oReader("tb2_J0017").ToString
                    End If

                    If oReader("tb2_DIV") = 9 Then
                        up_sql += ",J101709 =  " & oReader("tb2_J0017").ToString
                    End If

                    ' J0018 goes into the J1018 group, following the same DIV-to-column rule.
                    If oReader("tb2_DIV") = 1 Then
                        up_sql += ",J101801 =  " & oReader("tb2_J0018").ToString
                    End If

                    If oReader("tb2_DIV") = 2 Then
                        up_sql += ",J101802 =  " & oReader("tb2_J0018").ToString
                    End If

                    If oReader("tb2_DIV") = 3 Then
                        up_sql += ",J101803 =  " & oReader("tb2_J0018").ToString
                    End If

                    If oReader("tb2_DIV") = 4 Then
                        up_sql += ",J101804 =  " & oReader("tb2_J0018").ToString
                    End If

                    If oReader("tb2_DIV") = 5 Then
                        up_sql += ",J101805 =  " & oReader("tb2_J0018").ToString
                    End If

                    If oReader("tb2_DIV") = 6 Then
                        up_sql += ",J101806 =  " & oReader("tb2_J0018").ToString
                    End If

                    If oReader("tb2_DIV") = 7 Then
                        up_sql += ",J101807 =  " & oReader("tb2_J0018").ToString
                    End If

                    If oReader("tb2_DIV") = 8 Then
                        up_sql += ",J101808 =  " & oReader("tb2_J0018").ToString
                    End If

                    If oReader("tb2_DIV") = 9 Then
                        up_sql += ",J101809 =  " & oReader("tb2_J0018").ToString
                    End If

                    ' J0019 goes into the J1019 group. This is the last assignment, so its value
                    ' is the one followed by the comma that the substitution step adds and then
                    ' trims.
                    If oReader("tb2_DIV") = 1 Then
                        up_sql += ",J101901 =  " & oReader("tb2_J0019").ToString
                    End If

                    If oReader("tb2_DIV") = 2 Then
                        up_sql += ",J101902 =  " & oReader("tb2_J0019").ToString
                    End If

                    If oReader("tb2_DIV") = 3 Then
                        up_sql += ",J101903 =  " & oReader("tb2_J0019").ToString
                    End If

                    If oReader("tb2_DIV") = 4 Then
                        up_sql += ",J101904 =  " & oReader("tb2_J0019").ToString
                    End If

                    If oReader("tb2_DIV") = 5 Then
                        up_sql += ",J101905 =  " & oReader("tb2_J0019").ToString
                    End If

                    If oReader("tb2_DIV") = 6 Then
                        up_sql += ",J101906 =  " & oReader("tb2_J0019").ToString
                    End If

                    If oReader("tb2_DIV") = 7 Then
                        up_sql += ",J101907 =  " & oReader("tb2_J0019").ToString
                    End If

                    If oReader("tb2_DIV") = 8 Then
                        up_sql += ",J101908 =  " & oReader("tb2_J0019").ToString
                    End If

                    If oReader("tb2_DIV") = 9 Then
                        up_sql += ",J101909 =  " & oReader("tb2_J0019").ToString
                    End If


                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    up_sql = up_sql.Substring(0, nullPos) & (up_sql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' Targets the single JISYFINP1 row from the join by its three key values.
                    ' NENDO is quoted with quotes doubled, while TCD and HCD are inserted bare.
                    ' Because the join guarantees the key exists, each statement matches the row
                    ' it was built from.
                    up_sql += " where NENDO = '" & oReader("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & oReader("tb1_TCD") & " and HCD = " & oReader("tb1_HCD") & ";"

                    ' Each UPDATE runs immediately, before the next joined row is read. A failure
                    ' stops the loop with earlier rows already updated, and this method issues no
                    ' rollback for them.
                    db.ExecuteSql(up_sql, -1)

                End While

            End If

            ' Reached only when the query and every UPDATE have completed without throwing.
            flag = True

        Catch ex As Exception

            ' Prefixes the method name to the message and keeps the caught exception as the inner
            ' exception. The caller can then see which routine failed and still reach the full
            ' cause.
            Throw New Exception("J07043FS5 " & ex.Message, ex)

        Finally

            ' The reader is disposed on every path, success or failure. The Nothing check covers a
            ' failure in ExecuteSql2 before any reader was returned.
            If oReader IsNot Nothing Then
                oReader.Dispose()
            End If

        End Try

        ' Only the success path gets here, so the value returned is the True set after the loop.
        Return flag

    End Function

End Class

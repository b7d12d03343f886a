' Copies values from JISY08KF721 rows into the matching JISYFINP3 rows, running one UPDATE for
' each joined row. J070211FS7 first selects the pairs that share NENDO, TCD and HCD, limited to
' DIV 31 to 45, the given KBN, the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. For each pair it
' turns DIV into a slot from 01 to 15. It then writes J0010, J0011 to J0015 and J0017 to J0019
' into the J30 columns that end in that slot. gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must be set before the
' call. db supplies both the reader and the statement execution.
Partial Public Class ClsPrtput
    ''' <summary>
    '''充当済基金との関係調表の前処理(基金明細表ﾃﾞｰﾀにコピー)
    ''' </summary>
    Public Function J070211FS7(ByVal g区分 As String) As Boolean
        ' Starts as Nothing so the Finally block disposes a reader only when ExecuteSql2 actually
        ' returned one; if building or running the query throws first, there is nothing to
        ' release.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Stays False until every joined row has been written. Any failure is rethrown from the
        ' Catch block, so a caller gets either True or an exception from this method.
        J070211FS7 = False
        ' The same string holds the SELECT first and is then rebuilt as one UPDATE per row. The
        ' SELECT text is no longer needed once ExecuteSql2 has returned the reader.
        Dim strSQL As String
        ' Every selected column gets a tb1_ or tb2_ alias. NENDO, TCD and HCD exist in both
        ' tables, and the prefix keeps the reader's field names distinct.
        strSQL = "select "

        ' Only the three tb1 key columns are read back. They become the WHERE clause of the UPDATE
        ' built for that row.
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        ' Target columns follow the pattern J30 + group + slot. The groups are 10 to 15 and 17 to
        ' 19, matching the source columns J0010 to J0019. The slot runs from 01 to 15.
        strSQL &= ",tb1.J301001 as tb1_J301001"
        strSQL &= ",tb1.J301002 as tb1_J301002"
        strSQL &= ",tb1.J301003 as tb1_J301003"
        strSQL &= ",tb1.J301004 as tb1_J301004"
        strSQL &= ",tb1.J301005 as tb1_J301005"
        strSQL &= ",tb1.J301006 as tb1_J301006"
        strSQL &= ",tb1.J301007 as tb1_J301007"
        strSQL &= ",tb1.J301008 as tb1_J301008"
        strSQL &= ",tb1.J301009 as tb1_J301009"
        strSQL &= ",tb1.J301010 as tb1_J301010"
        strSQL &= ",tb1.J301011 as tb1_J301011"
        strSQL &= ",tb1.J301012 as tb1_J301012"
        strSQL &= ",tb1.J301013 as tb1_J301013"
        strSQL &= ",tb1.J301014 as tb1_J301014"
        strSQL &= ",tb1.J301015 as tb1_J301015"
        ' J3011nn is the group that receives tb2 J0011. It is the first group written without
        ' quotes further down.
        strSQL &= ",tb1.J301101 as tb1_J301101"
        strSQL &= ",tb1.J301102 as tb1_J301102"
        strSQL &= ",tb1.J301103 as tb1_J301103"
        strSQL &= ",tb1.J301104 as tb1_J301104"
        strSQL &= ",tb1.J301105 as tb1_J301105"
        strSQL &= ",tb1.J301106 as tb1_J301106"
        strSQL &= ",tb1.J301107 as tb1_J301107"
        strSQL &= ",tb1.J301108 as tb1_J301108"
        strSQL &= ",tb1.J301109 as tb1_J301109"
        strSQL &= ",tb1.J301110 as tb1_J301110"
        strSQL &= ",tb1.J301111 as tb1_J301111"
        strSQL &= ",tb1.J301112 as tb1_J301112"
        strSQL &= ",tb1.J301113 as tb1_J301113"
        strSQL &= ",tb1.J301114 as tb1_J301114"
        strSQL &= ",tb1.J301115 as tb1_J301115"
        strSQL &= ",tb1.J301201 as tb1_J301201"
        strSQL &= ",tb1.J301202 as tb1_J301202"
        strSQL &= ",tb1.J301203 as tb1_J301203"
        strSQL &= ",tb1.J301204 as tb1_J301204"
        strSQL &= ",tb1.J301205 as tb1_J301205"
        strSQL &= ",tb1.J301206 as tb1_J301206"
        strSQL &= ",tb1.J301207 as tb1_J301207"
        strSQL &= ",tb1.J301208 as tb1_J301208"
        strSQL &= ",tb1.J301209 as tb1_J301209"
        strSQL &= ",tb1.J301210 as tb1_J301210"
        strSQL &= ",tb1.J301211 as tb1_J301211"
        strSQL &= ",tb1.J301212 as tb1_J301212"
        strSQL &= ",tb1.J301213 as tb1_J301213"
        strSQL &= ",tb1.J301214 as tb1_J301214"
        strSQL &= ",tb1.J301215 as tb1_J301215"
        strSQL &= ",tb1.J301301 as tb1_J301301"
        strSQL &= ",tb1.J301302 as tb1_J301302"
        strSQL &= ",tb1.J301303 as tb1_J301303"
        strSQL &= ",tb1.J301304 as tb1_J301304"
        strSQL &= ",tb1.J301305 as tb1_J301305"
        strSQL &= ",tb1.J301306 as tb1_J301306"
        strSQL &= ",tb1.J301307 as tb1_J301307"
        strSQL &= ",tb1.J301308 as tb1_J301308"
        strSQL &= ",tb1.J301309 as tb1_J301309"
        strSQL &= ",tb1.J301310 as tb1_J301310"
        strSQL &= ",tb1.J301311 as tb1_J301311"
        strSQL &= ",tb1.J301312 as tb1_J301312"
        strSQL &= ",tb1.J301313 as tb1_J301313"
        strSQL &= ",tb1.J301314 as tb1_J301314"
        strSQL &= ",tb1.J301315 as tb1_J301315"
        strSQL &= ",tb1.J301401 as tb1_J301401"
        strSQL &= ",tb1.J301402 as tb1_J301402"
        strSQL &= ",tb1.J301403 as tb1_J301403"
        strSQL &= ",tb1.J301404 as tb1_J301404"
        strSQL &= ",tb1.J301405 as tb1_J301405"
        strSQL &= ",tb1.J301406 as tb1_J301406"
        strSQL &= ",tb1.J301407 as tb1_J301407"
        strSQL &= ",tb1.J301408 as tb1_J301408"
        strSQL &= ",tb1.J301409 as tb1_J301409"
        strSQL &= ",tb1.J301410 as tb1_J301410"
        strSQL &= ",tb1.J301411 as tb1_J301411"
        strSQL &= ",tb1.J301412 as tb1_J301412"
        strSQL &= ",tb1.J301413 as tb1_J301413"
        strSQL &= ",tb1.J301414 as tb1_J301414"
        strSQL &= ",tb1.J301415 as tb1_J301415"
        strSQL &= ",tb1.J301501 as tb1_J301501"
        strSQL &= ",tb1.J301502 as tb1_J301502"
        strSQL &= ",tb1.J301503 as tb1_J301503"
        strSQL &= ",tb1.J301504 as tb1_J301504"
        strSQL &= ",tb1.J301505 as tb1_J301505"
        strSQL &= ",tb1.J301506 as tb1_J301506"
        strSQL &= ",tb1.J301507 as tb1_J301507"
        strSQL &= ",tb1.J301508 as tb1_J301508"
        strSQL &= ",tb1.J301509 as tb1_J301509"
        strSQL &= ",tb1.J301510 as tb1_J301510"
        strSQL &= ",tb1.J301511 as tb1_J301511"
        strSQL &= ",tb1.J301512 as tb1_J301512"
        strSQL &= ",tb1.J301513 as tb1_J301513"
        strSQL &= ",tb1.J301514 as tb1_J301514"
        strSQL &= ",tb1.J301515 as tb1_J301515"
        ' No J3016nn columns are listed or written in this method. The 17 group follows the 15
        ' group directly, and its source is J0017.
        strSQL &= ",tb1.J301701 as tb1_J301701"
        strSQL &= ",tb1.J301702 as tb1_J301702"
        strSQL &= ",tb1.J301703 as tb1_J301703"
        strSQL &= ",tb1.J301704 as tb1_J301704"
        strSQL &= ",tb1.J301705 as tb1_J301705"
        strSQL &= ",tb1.J301706 as tb1_J301706"
        strSQL &= ",tb1.J301707 as tb1_J301707"
        strSQL &= ",tb1.J301708 as tb1_J301708"
        strSQL &= ",tb1.J301709 as tb1_J301709"
        strSQL &= ",tb1.J301710 as tb1_J301710"
        strSQL &= ",tb1.J301711 as tb1_J301711"
        strSQL &= ",tb1.J301712 as tb1_J301712"
        strSQL &= ",tb1.J301713 as tb1_J301713"
        strSQL &= ",tb1.J301714 as tb1_J301714"
        strSQL &= ",tb1.J301715 as tb1_J301715"
        strSQL &= ",tb1.J301801 as tb1_J301801"
        strSQL &= ",tb1.J301802 as tb1_J301802"
        strSQL &= ",tb1.J301803 as tb1_J301803"
        strSQL &= ",tb1.J301804 as tb1_J301804"
        strSQL &= ",tb1.J301805 as tb1_J301805"
        strSQL &= ",tb1.J301806 as tb1_J301806"
        strSQL &= ",tb1.J301807 as tb1_J301807"
        strSQL &= ",tb1.J301808 as tb1_J301808"
        strSQL &= ",tb1.J301809 as tb1_J301809"
        strSQL &= ",tb1.J301810 as tb1_J301810"
        strSQL &= ",tb1.J301811 as tb1_J301811"
        strSQL &= ",tb1.J301812 as tb1_J301812"
        strSQL &= ",tb1.J301813 as tb1_J301813"
        strSQL &= ",tb1.J301814 as tb1_J301814"
        strSQL &= ",tb1.J301815 as tb1_J301815"
        strSQL &= ",tb1.J301901 as tb1_J301901"
        strSQL &= ",tb1.J301902 as tb1_J301902"
        strSQL &= ",tb1.J301903 as tb1_J301903"
        strSQL &= ",tb1.J301904 as tb1_J301904"
        strSQL &= ",tb1.J301905 as tb1_J301905"
        strSQL &= ",tb1.J301906 as tb1_J301906"
        strSQL &= ",tb1.J301907 as tb1_J301907"
        strSQL &= ",tb1.J301908 as tb1_J301908"
        strSQL &= ",tb1.J301909 as tb1_J301909"
        strSQL &= ",tb1.J301910 as tb1_J301910"
        strSQL &= ",tb1.J301911 as tb1_J301911"
        strSQL &= ",tb1.J301912 as tb1_J301912"
        strSQL &= ",tb1.J301913 as tb1_J301913"
        strSQL &= ",tb1.J301914 as tb1_J301914"
        strSQL &= ",tb1.J301915 as tb1_J301915"
        ' DIV picks which slot the row's values go to. J0010 to J0019 (no J0016) are the values
        ' copied into that slot.
        strSQL &= ",tb2.DIV as tb2_DIV"
        strSQL &= ",tb2.J0010 as tb2_J0010"
        strSQL &= ",tb2.J0011 as tb2_J0011"
        strSQL &= ",tb2.J0012 as tb2_J0012"
        strSQL &= ",tb2.J0013 as tb2_J0013"
        strSQL &= ",tb2.J0014 as tb2_J0014"
        strSQL &= ",tb2.J0015 as tb2_J0015"
        strSQL &= ",tb2.J0017 as tb2_J0017"
        strSQL &= ",tb2.J0018 as tb2_J0018"
        strSQL &= ",tb2.J0019 as tb2_J0019"

        ' tb1 is the table being updated. The inner join limits the work to JISYFINP3 rows that
        ' have a JISY08KF721 partner with the same NENDO, TCD and HCD. Rows without a partner are
        ' left untouched.
        strSQL &= " from JISYFINP3 as tb1"
        ' With several tb2 rows per key, each one produces its own row in the result and so its
        ' own UPDATE of the same tb1 row.
        strSQL &= " inner join JISY08KF721 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV 31 to 45 gives exactly fifteen values, one per slot 01 to 15. Because BETWEEN
        ' rejects NULL, every row read has a non-null DIV. g区分 has its apostrophes doubled so it
        ' stays inside the string literal. For example, a value of a'b becomes 'a''b'.
        strSQL &= " where tb2.DIV between 31 and 45 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' NENDO is compared as quoted text and TCD as a bare number. Ordering by DIV makes the
        ' updates run in ascending slot order. When two rows share a DIV for the same key, the one
        ' processed later overwrites the earlier values.
        strSQL &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The reader returned here drives the whole loop. Each row read leads to one call to
            ' db.ExecuteSql before the next row is read.
            dr = db.ExecuteSql2(strSQL, -1)
            ' With no matching rows the loop is skipped and nothing is written, but the method
            ' still reaches the line that sets the result to True.
            If dr.HasRows Then
                ' Each pass builds and runs one complete UPDATE for the current row before moving
                ' on.
                Do While dr.Read
                    ' A new statement is started for each row, so the assignments from one row
                    ' never carry into the next row's UPDATE.
                    strSQL = "UPDATE JISYFINP3 SET "
                    ' NENDO is set to its own current value, which changes nothing. It gives the
                    ' SET list a first item, so every assignment added after it can begin with a
                    ' comma.
                    strSQL += " NENDO =  " & "'" + Replace(dr("tb1_NENDO").ToString, "'", "''") + "'"
                    ' The slot is DIV minus 30, so DIV 31 writes the 01 columns, DIV 33 the 03
                    ' columns and DIV 45 the 15 columns. The field value is compared with an
                    ' Integer through late binding. For a whole-number DIV, exactly one branch in
                    ' each group matches.
                    If dr("tb2_DIV") = 31 Then
                        ' J0010 is written as quoted text with apostrophes doubled. This is ahead
                        ' of the position stored in nullPos, so a NULL J0010 becomes the empty
                        ' string literal '' rather than NULL.
                        strSQL += ",J301001 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL += ",J301002 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL += ",J301003 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL += ",J301004 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL += ",J301005 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL += ",J301006 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL += ",J301007 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' Example: DIV 38 writes J301008 here, and later J301108, J301208 and so on
                    ' through J301908.
                    If dr("tb2_DIV") = 38 Then
                        strSQL += ",J301008 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL += ",J301009 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL += ",J301010 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL += ",J301011 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL += ",J301012 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL += ",J301013 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL += ",J301014 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 45 Then
                        ' After this group the string holds NENDO and one quoted J3010 assignment.
                        ' Everything appended from here on is checked for empty values.
                        strSQL += ",J301015 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' Records where the bare numeric assignments begin. The NULL substitution
                    ' before the WHERE clause only looks past this point, so the NENDO and J0010
                    ' text literals are never altered. This holds even when the text itself
                    ' contains an equals sign followed by a comma.
                    Dim nullPos As Integer = strSQL.Length
                    ' From this group on, values are spliced in without quotes, unlike J0010
                    ' above. J0011 to J0019 therefore have to be numeric. A null value leaves an
                    ' assignment with nothing after the equals sign, which is given NULL before
                    ' the WHERE clause is added.
                    If dr("tb2_DIV") = 31 Then
                        ' The value goes in exactly as ToString renders it. For example, 1234
                        ' gives ",J301101 =  1234", while a NULL field gives ",J301101 =  " with
                        ' nothing after the spaces.
                        strSQL += ",J301101 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL += ",J301102 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL += ",J301103 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL += ",J301104 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL += ",J301105 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL += ",J301106 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL += ",J301107 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL += ",J301108 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL += ",J301109 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL += ",J301110 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL += ",J301111 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL += ",J301112 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL += ",J301113 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL += ",J301114 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL += ",J301115 =  " + dr("tb2_J0011").ToString
                    End If

                    If dr("tb2_DIV") = 31 Then
                        ' Same slot as the J3011 group above. Each row contributes one J3012nn
                        ' assignment taken from J0012.
                        strSQL += ",J301201 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL += ",J301202 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL += ",J301203 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL += ",J301204 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL += ",J301205 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL += ",J301206 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL += ",J301207 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL += ",J301208 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL += ",J301209 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL += ",J301210 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL += ",J301211 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL += ",J301212 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL += ",J301213 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL += ",J301214 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL += ",J301215 =  " + dr("tb2_J0012").ToString
                    End If

                    If dr("tb2_DIV") = 31 Then
                        ' J0013 goes into J3013nn for the same slot. The two spaces after the
                        ' equals sign must stay as they are, because the later NULL substitution
                        ' searches for exactly that spacing.
                        strSQL += ",J301301 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL += ",J301302 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL += ",J301303 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL += ",J301304 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL += ",J301305 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL += ",J301306 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL += ",J301307 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL += ",J301308 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL += ",J301309 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL += ",J301310 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL += ",J301311 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL += ",J301312 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL += ",J301313 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL += ",J301314 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL += ",J301315 =  " + dr("tb2_J0013").ToString
                    End If

                    If dr("tb2_DIV") = 31 Then
                        ' J0014 goes into J3014nn for the same slot, rendered without quotes like
                        ' the other numeric groups.
                        strSQL += ",J301401 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL += ",J301402 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL += ",J301403 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL += ",J301404 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL += ",J301405 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL += ",J301406 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL += ",J301407 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL += ",J301408 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL += ",J301409 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL += ",J301410 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL += ",J301411 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL += ",J301412 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL += ",J301413 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL += ",J301414 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL += ",J301415 =  " + dr("tb2_J0014").ToString
                    End If

                    If dr("tb2_DIV") = 31 Then
                        ' J0015 goes into J3015nn. This is the last group before the gap at 16.
                        strSQL += ",J301501 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL += ",J301502 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL += ",J301503 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL += ",J301504 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL += ",J301505 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL += ",J301506 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL += ",J301507 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL += ",J301508 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL += ",J301509 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL += ",J301510 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL += ",J301511 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL += ",J301512 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL += ",J301513 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL += ",J301514 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL += ",J301515 =  " + dr("tb2_J0015").ToString
                    End If

                    If dr("tb2_DIV") = 31 Then
                        ' J0017 goes into J3017nn. No assignment is made for a 16 group, so
                        ' J3016nn columns keep whatever they held before.
                        strSQL += ",J301701 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL += ",J301702 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL += ",J301703 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL += ",J301704 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL += ",J301705 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL += ",J301706 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL += ",J301707 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL += ",J301708 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL += ",J301709 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL += ",J301710 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL += ",J301711 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL += ",J301712 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL += ",J301713 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL += ",J301714 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL += ",J301715 =  " + dr("tb2_J0017").ToString
                    End If

                    If dr("tb2_DIV") = 31 Then
                        ' J0018 goes into J3018nn for the same slot.
                        strSQL += ",J301801 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL += ",J301802 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL += ",J301803 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL += ",J301804 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL += ",J301805 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL += ",J301806 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL += ",J301807 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL += ",J301808 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL += ",J301809 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL += ",J301810 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL += ",J301811 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL += ",J301812 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL += ",J301813 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL += ",J301814 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL += ",J301815 =  " + dr("tb2_J0018").ToString
                    End If

                    If dr("tb2_DIV") = 31 Then
                        ' J0019 goes into J3019nn. This assignment ends the SET list, so an empty
                        ' J0019 would leave the statement ending in "=  " with no comma after it.
                        ' The comma appended during the NULL substitution covers that case.
                        strSQL += ",J301901 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL += ",J301902 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL += ",J301903 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL += ",J301904 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL += ",J301905 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL += ",J301906 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL += ",J301907 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL += ",J301908 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL += ",J301909 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL += ",J301910 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL += ",J301911 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL += ",J301912 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL += ",J301913 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL += ",J301914 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL += ",J301915 =  " + dr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQL = strSQL.Substring(0, nullPos) & (strSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the row's own tb1 key, so the statement targets the
                    ' rows that share that NENDO, TCD and HCD. NENDO is quoted with apostrophes
                    ' doubled, while TCD and HCD are inserted as bare values.
                    strSQL += " where NENDO = '" & Replace(dr("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"

                    ' Runs while the reader is still open on the current row. This method starts
                    ' no transaction, so rows already updated are not rolled back here if a later
                    ' statement throws.
                    db.ExecuteSql(strSQL, -1)

                Loop
            End If
            ' Reached only after every row has been read and written, or straight away when there
            ' were no rows.
            J070211FS7 = True
        Catch ex As Exception
            ' データベース接続エラー処理
            Throw New Exception("J070211FS7 " + ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released even when an UPDATE
            ' throws partway through the loop.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function


End Class

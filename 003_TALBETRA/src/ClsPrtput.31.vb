' Fills fifteen per-category slots in JISYFINP3 from JISY08F221 for one year and one TCD value.
' One joined SELECT pairs each JISYFINP3 key with its category rows (DIV 31 to 45). While the
' reader walks those rows, the loop builds and runs one UPDATE per row. Each UPDATE writes the
' nine J0010–J0019 values (J0016 is never read) into the slot that DIV selects, then rewrites
' empty values as NULL. The year comes from gﾈﾝﾄﾞ, the code from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and both
' statements run through db, so all three must hold their intended values before J07021FS7 is
' called.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Copies the DIV 31–45 rows of JISY08F221 into the matching JISYFINP3 columns for the year in
    ''' gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. It returns True when every row is done, including when
    ''' there are no rows, and throws on any failure.
    ''' </summary>
    Public Function J07021FS7() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader that needs disposing.
        Dim odrSQL As OdbcDataReader = Nothing
        ' Holds the result until after the Finally block. The Return sits outside the Try, so it
        ' runs only when no exception has escaped, and by then this flag has been set to True.
        Dim blnRtnCode As Boolean = False

        ' The statement is built as one string. Its selected aliases must stay exactly as the loop
        ' below reads them, because the reader looks up columns by name.
        Dim strSQL_mix As String = "select "

        ' The tb1 key columns are read back below to build each UPDATE's where clause.
        strSQL_mix += " tb1.NENDO as tb1_NENDO"
        ' TCD comes back from the join and is reused unquoted in each UPDATE's where clause, next
        ' to HCD.
        strSQL_mix += ",tb1.TCD as tb1_TCD"
        ' HCD is the third key column. Together with NENDO and TCD it identifies the JISYFINP3 row
        ' that each UPDATE targets.
        strSQL_mix += ",tb1.HCD as tb1_HCD"
        ' Every target column name follows one pattern: J30, then two group digits from 10 to 19,
        ' then a two-digit slot from 01 to 15. This first block is group 10, and its slot 01 pairs
        ' with DIV 31.
        strSQL_mix += ",tb1.J301001 as tb1_J301001"
        strSQL_mix += ",tb1.J301002 as tb1_J301002"
        strSQL_mix += ",tb1.J301003 as tb1_J301003"
        strSQL_mix += ",tb1.J301004 as tb1_J301004"
        strSQL_mix += ",tb1.J301005 as tb1_J301005"
        strSQL_mix += ",tb1.J301006 as tb1_J301006"
        strSQL_mix += ",tb1.J301007 as tb1_J301007"
        strSQL_mix += ",tb1.J301008 as tb1_J301008"
        strSQL_mix += ",tb1.J301009 as tb1_J301009"
        strSQL_mix += ",tb1.J301010 as tb1_J301010"
        strSQL_mix += ",tb1.J301011 as tb1_J301011"
        strSQL_mix += ",tb1.J301012 as tb1_J301012"
        strSQL_mix += ",tb1.J301013 as tb1_J301013"
        strSQL_mix += ",tb1.J301014 as tb1_J301014"
        ' Slot 15 closes the group. With DIV running from 31 to 45 there are fifteen slots, one
        ' for each category value.
        strSQL_mix += ",tb1.J301015 as tb1_J301015"
        ' Group 11 starts here. In the loop these columns receive tb2.J0011, so J301101 pairs with
        ' DIV 31.
        strSQL_mix += ",tb1.J301101 as tb1_J301101"
        strSQL_mix += ",tb1.J301102 as tb1_J301102"
        strSQL_mix += ",tb1.J301103 as tb1_J301103"
        strSQL_mix += ",tb1.J301104 as tb1_J301104"
        strSQL_mix += ",tb1.J301105 as tb1_J301105"
        strSQL_mix += ",tb1.J301106 as tb1_J301106"
        strSQL_mix += ",tb1.J301107 as tb1_J301107"
        strSQL_mix += ",tb1.J301108 as tb1_J301108"
        strSQL_mix += ",tb1.J301109 as tb1_J301109"
        strSQL_mix += ",tb1.J301110 as tb1_J301110"
        strSQL_mix += ",tb1.J301111 as tb1_J301111"
        strSQL_mix += ",tb1.J301112 as tb1_J301112"
        strSQL_mix += ",tb1.J301113 as tb1_J301113"
        strSQL_mix += ",tb1.J301114 as tb1_J301114"
        strSQL_mix += ",tb1.J301115 as tb1_J301115"
        ' Group 12 columns pair with tb2.J0012, for example J301203 with DIV 33.
        strSQL_mix += ",tb1.J301201 as tb1_J301201"
        strSQL_mix += ",tb1.J301202 as tb1_J301202"
        strSQL_mix += ",tb1.J301203 as tb1_J301203"
        strSQL_mix += ",tb1.J301204 as tb1_J301204"
        strSQL_mix += ",tb1.J301205 as tb1_J301205"
        strSQL_mix += ",tb1.J301206 as tb1_J301206"
        strSQL_mix += ",tb1.J301207 as tb1_J301207"
        strSQL_mix += ",tb1.J301208 as tb1_J301208"
        strSQL_mix += ",tb1.J301209 as tb1_J301209"
        strSQL_mix += ",tb1.J301210 as tb1_J301210"
        strSQL_mix += ",tb1.J301211 as tb1_J301211"
        strSQL_mix += ",tb1.J301212 as tb1_J301212"
        strSQL_mix += ",tb1.J301213 as tb1_J301213"
        strSQL_mix += ",tb1.J301214 as tb1_J301214"
        strSQL_mix += ",tb1.J301215 as tb1_J301215"
        ' Group 13 columns pair with tb2.J0013, for example J301310 with DIV 40.
        strSQL_mix += ",tb1.J301301 as tb1_J301301"
        strSQL_mix += ",tb1.J301302 as tb1_J301302"
        strSQL_mix += ",tb1.J301303 as tb1_J301303"
        strSQL_mix += ",tb1.J301304 as tb1_J301304"
        strSQL_mix += ",tb1.J301305 as tb1_J301305"
        strSQL_mix += ",tb1.J301306 as tb1_J301306"
        strSQL_mix += ",tb1.J301307 as tb1_J301307"
        strSQL_mix += ",tb1.J301308 as tb1_J301308"
        strSQL_mix += ",tb1.J301309 as tb1_J301309"
        strSQL_mix += ",tb1.J301310 as tb1_J301310"
        strSQL_mix += ",tb1.J301311 as tb1_J301311"
        strSQL_mix += ",tb1.J301312 as tb1_J301312"
        strSQL_mix += ",tb1.J301313 as tb1_J301313"
        strSQL_mix += ",tb1.J301314 as tb1_J301314"
        strSQL_mix += ",tb1.J301315 as tb1_J301315"
        ' Group 14 columns pair with tb2.J0014, for example J301412 with DIV 42.
        strSQL_mix += ",tb1.J301401 as tb1_J301401"
        strSQL_mix += ",tb1.J301402 as tb1_J301402"
        strSQL_mix += ",tb1.J301403 as tb1_J301403"
        strSQL_mix += ",tb1.J301404 as tb1_J301404"
        strSQL_mix += ",tb1.J301405 as tb1_J301405"
        strSQL_mix += ",tb1.J301406 as tb1_J301406"
        strSQL_mix += ",tb1.J301407 as tb1_J301407"
        strSQL_mix += ",tb1.J301408 as tb1_J301408"
        strSQL_mix += ",tb1.J301409 as tb1_J301409"
        strSQL_mix += ",tb1.J301410 as tb1_J301410"
        strSQL_mix += ",tb1.J301411 as tb1_J301411"
        strSQL_mix += ",tb1.J301412 as tb1_J301412"
        strSQL_mix += ",tb1.J301413 as tb1_J301413"
        strSQL_mix += ",tb1.J301414 as tb1_J301414"
        strSQL_mix += ",tb1.J301415 as tb1_J301415"
        ' Group 15 columns pair with tb2.J0015. This is the last group before the numbering jumps
        ' to 17.
        strSQL_mix += ",tb1.J301501 as tb1_J301501"
        strSQL_mix += ",tb1.J301502 as tb1_J301502"
        strSQL_mix += ",tb1.J301503 as tb1_J301503"
        strSQL_mix += ",tb1.J301504 as tb1_J301504"
        strSQL_mix += ",tb1.J301505 as tb1_J301505"
        strSQL_mix += ",tb1.J301506 as tb1_J301506"
        strSQL_mix += ",tb1.J301507 as tb1_J301507"
        strSQL_mix += ",tb1.J301508 as tb1_J301508"
        strSQL_mix += ",tb1.J301509 as tb1_J301509"
        strSQL_mix += ",tb1.J301510 as tb1_J301510"
        strSQL_mix += ",tb1.J301511 as tb1_J301511"
        strSQL_mix += ",tb1.J301512 as tb1_J301512"
        strSQL_mix += ",tb1.J301513 as tb1_J301513"
        strSQL_mix += ",tb1.J301514 as tb1_J301514"
        ' This alias ends the group 15 list. The next alias in the statement is J301701.
        strSQL_mix += ",tb1.J301515 as tb1_J301515"

        ' The numbering goes from the 15xx group straight to 17xx. The tb2 columns skip J0016 the
        ' same way, so the two sides stay paired.
        strSQL_mix += ",tb1.J301701 as tb1_J301701"
        ' Group 17 columns pair with tb2.J0017. Slot 01 still means DIV 31, so slot numbering does
        ' not shift across the gap.
        strSQL_mix += ",tb1.J301702 as tb1_J301702"
        strSQL_mix += ",tb1.J301703 as tb1_J301703"
        strSQL_mix += ",tb1.J301704 as tb1_J301704"
        strSQL_mix += ",tb1.J301705 as tb1_J301705"
        strSQL_mix += ",tb1.J301706 as tb1_J301706"
        strSQL_mix += ",tb1.J301707 as tb1_J301707"
        strSQL_mix += ",tb1.J301708 as tb1_J301708"
        strSQL_mix += ",tb1.J301709 as tb1_J301709"
        strSQL_mix += ",tb1.J301710 as tb1_J301710"
        strSQL_mix += ",tb1.J301711 as tb1_J301711"
        strSQL_mix += ",tb1.J301712 as tb1_J301712"
        strSQL_mix += ",tb1.J301713 as tb1_J301713"
        strSQL_mix += ",tb1.J301714 as tb1_J301714"
        strSQL_mix += ",tb1.J301715 as tb1_J301715"
        ' Group 18 columns pair with tb2.J0018, for example J301805 with DIV 35.
        strSQL_mix += ",tb1.J301801 as tb1_J301801"
        strSQL_mix += ",tb1.J301802 as tb1_J301802"
        strSQL_mix += ",tb1.J301803 as tb1_J301803"
        strSQL_mix += ",tb1.J301804 as tb1_J301804"
        strSQL_mix += ",tb1.J301805 as tb1_J301805"
        strSQL_mix += ",tb1.J301806 as tb1_J301806"
        strSQL_mix += ",tb1.J301807 as tb1_J301807"
        strSQL_mix += ",tb1.J301808 as tb1_J301808"
        strSQL_mix += ",tb1.J301809 as tb1_J301809"
        strSQL_mix += ",tb1.J301810 as tb1_J301810"
        strSQL_mix += ",tb1.J301811 as tb1_J301811"
        strSQL_mix += ",tb1.J301812 as tb1_J301812"
        strSQL_mix += ",tb1.J301813 as tb1_J301813"
        strSQL_mix += ",tb1.J301814 as tb1_J301814"
        strSQL_mix += ",tb1.J301815 as tb1_J301815"
        ' Group 19 columns pair with tb2.J0019. Group 19 is the final group, and J301915 is the
        ' last column the loop writes.
        strSQL_mix += ",tb1.J301901 as tb1_J301901"
        strSQL_mix += ",tb1.J301902 as tb1_J301902"
        strSQL_mix += ",tb1.J301903 as tb1_J301903"
        strSQL_mix += ",tb1.J301904 as tb1_J301904"
        strSQL_mix += ",tb1.J301905 as tb1_J301905"
        strSQL_mix += ",tb1.J301906 as tb1_J301906"
        strSQL_mix += ",tb1.J301907 as tb1_J301907"
        strSQL_mix += ",tb1.J301908 as tb1_J301908"
        strSQL_mix += ",tb1.J301909 as tb1_J301909"
        strSQL_mix += ",tb1.J301910 as tb1_J301910"
        strSQL_mix += ",tb1.J301911 as tb1_J301911"
        strSQL_mix += ",tb1.J301912 as tb1_J301912"
        strSQL_mix += ",tb1.J301913 as tb1_J301913"
        strSQL_mix += ",tb1.J301914 as tb1_J301914"
        ' This is the last tb1 alias. The tb2 part of the select list follows.
        strSQL_mix += ",tb1.J301915 as tb1_J301915"

        ' These are the source values for each category row. DIV picks the output slot, and
        ' J0010–J0019 pick the column group.
        strSQL_mix += ",tb2.DIV as tb2_DIV"
        ' J0010 is the one source value the loop quotes as text. The other eight are spliced in as
        ' bare ToString output.
        strSQL_mix += ",tb2.J0010 as tb2_J0010"
        ' J0011 through J0015 feed groups 11 through 15 in order. The two digits after J00 always
        ' become the group digits of the target column.
        strSQL_mix += ",tb2.J0011 as tb2_J0011"
        strSQL_mix += ",tb2.J0012 as tb2_J0012"
        strSQL_mix += ",tb2.J0013 as tb2_J0013"
        strSQL_mix += ",tb2.J0014 as tb2_J0014"
        ' J0015 is the last of the consecutive source columns before the jump to J0017.
        strSQL_mix += ",tb2.J0015 as tb2_J0015"
        ' J0017 feeds group 17. Because tb2 has no selected J0016, no group 16 column is ever
        ' written.
        strSQL_mix += ",tb2.J0017 as tb2_J0017"
        strSQL_mix += ",tb2.J0018 as tb2_J0018"
        ' J0019 is the last selected value. It feeds group 19, the final block of assignments
        ' built in the loop.
        strSQL_mix += ",tb2.J0019 as tb2_J0019"
        ' tb1 is both the source of the keys and the table every later UPDATE changes. The reader
        ' and the updates therefore touch the same table at once.
        strSQL_mix += " from JISYFINP3 as tb1"
        ' Rows are matched on all three key columns. Every joined row therefore names one
        ' JISYFINP3 key, and the UPDATE later writes back to that key.
        strSQL_mix += " inner join JISY08F221 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range keeps DIV between 31 and 45, so it is never NULL in the loop. Exactly one
        ' branch in each block below fires for every row.
        strSQL_mix += " where tb2.DIV between 31 and 45"
        ' NENDO is compared as quoted text, and TCD as a bare number. Ordering by DIV makes the
        ' updates run in category order for each read.
        strSQL_mix += " and tb1.NENDO = '" & ToSqlText(gﾈﾝﾄﾞ) & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' The Try covers the query, the whole loop and every UPDATE, so a failure at any point
        ' reaches the single Catch below.
        Try
            ' The second argument is passed through unchanged to db. The returned reader is
            ' released in the Finally block.
            odrSQL = db.ExecuteSql2(strSQL_mix, -1)

            ' With no matching rows nothing is written, and the method still returns True.
            If odrSQL.HasRows Then
                ' Each call to Read moves the reader to the next joined row in DIV order and
                ' returns False after the last one, which ends the loop.
                Do While odrSQL.Read

                    ' One UPDATE is built and run for each joined row. Each statement sets only
                    ' the nine columns that belong to that row's DIV, so columns for other
                    ' categories on the same key stay untouched.
                    Dim strSQL_u As String = "UPDATE JISYFINP3 SET "
                    ' This sets NENDO to its own value. It gives the SET list a first item, so
                    ' every later assignment can start with a comma and the list is never empty.
                    strSQL_u += " NENDO =  " & "'" + ToSqlText(odrSQL("tb1_NENDO")) + "'"

                    ' The slot number is DIV minus 30, written with two digits after the group
                    ' prefix. For example, DIV 31 goes to J301001 and DIV 45 goes to J301015.
                    If odrSQL("tb2_DIV") = 31 Then
                        ' J0010 is the only value written as a quoted text literal, so its single
                        ' quotes are doubled first.
                        strSQL_u += ",J301001 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    ' Each test reads the DIV column again by its alias and compares the value
                    ' with an integer. The fifteen tests do not depend on one another, so their
                    ' order does not matter.
                    If odrSQL("tb2_DIV") = 32 Then
                        strSQL_u += ",J301002 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    If odrSQL("tb2_DIV") = 33 Then
                        strSQL_u += ",J301003 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    If odrSQL("tb2_DIV") = 34 Then
                        strSQL_u += ",J301004 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    If odrSQL("tb2_DIV") = 35 Then
                        strSQL_u += ",J301005 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    If odrSQL("tb2_DIV") = 36 Then
                        strSQL_u += ",J301006 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    If odrSQL("tb2_DIV") = 37 Then
                        strSQL_u += ",J301007 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    If odrSQL("tb2_DIV") = 38 Then
                        strSQL_u += ",J301008 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    If odrSQL("tb2_DIV") = 39 Then
                        strSQL_u += ",J301009 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    If odrSQL("tb2_DIV") = 40 Then
                        strSQL_u += ",J301010 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    If odrSQL("tb2_DIV") = 41 Then
                        strSQL_u += ",J301011 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    If odrSQL("tb2_DIV") = 42 Then
                        strSQL_u += ",J301012 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    If odrSQL("tb2_DIV") = 43 Then
                        strSQL_u += ",J301013 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    If odrSQL("tb2_DIV") = 44 Then
                        strSQL_u += ",J301014 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If
                    If odrSQL("tb2_DIV") = 45 Then
                        strSQL_u += ",J301015 =  " & "'" + ToSqlText(odrSQL("tb2_J0010")) + "'"
                    End If

                    ' This records the statement length just after the NENDO and J0010
                    ' assignments. The NULL rewrite below only looks past this point, so a NULL
                    ' J0010 stays as the quoted empty text '' rather than becoming NULL.
                    Dim nullPos As Integer = strSQL_u.Length
                    ' From J0011 onward the values are inserted unquoted, as their ToString text.
                    ' The database must accept that text as a plain number literal.
                    If odrSQL("tb2_DIV") = 31 Then
                        ' For example, a row with DIV 37 writes its J0011 into J301107. The tb2
                        ' suffix 11 becomes the group digits 11, and 37 − 30 = 07 becomes the
                        ' slot.
                        strSQL_u += ",J301101 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    ' A row with DIV 32 writes its J0011 into J301102 here. No other column in
                    ' group 11 changes for that row.
                    If odrSQL("tb2_DIV") = 32 Then
                        strSQL_u += ",J301102 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    If odrSQL("tb2_DIV") = 33 Then
                        strSQL_u += ",J301103 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    If odrSQL("tb2_DIV") = 34 Then
                        strSQL_u += ",J301104 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    If odrSQL("tb2_DIV") = 35 Then
                        strSQL_u += ",J301105 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    If odrSQL("tb2_DIV") = 36 Then
                        strSQL_u += ",J301106 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    If odrSQL("tb2_DIV") = 37 Then
                        strSQL_u += ",J301107 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    If odrSQL("tb2_DIV") = 38 Then
                        strSQL_u += ",J301108 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    If odrSQL("tb2_DIV") = 39 Then
                        strSQL_u += ",J301109 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    If odrSQL("tb2_DIV") = 40 Then
                        strSQL_u += ",J301110 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    If odrSQL("tb2_DIV") = 41 Then
                        strSQL_u += ",J301111 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    If odrSQL("tb2_DIV") = 42 Then
                        strSQL_u += ",J301112 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    If odrSQL("tb2_DIV") = 43 Then
                        strSQL_u += ",J301113 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    If odrSQL("tb2_DIV") = 44 Then
                        strSQL_u += ",J301114 =  " & odrSQL("tb2_J0011").ToString
                    End If
                    If odrSQL("tb2_DIV") = 45 Then
                        strSQL_u += ",J301115 =  " & odrSQL("tb2_J0011").ToString
                    End If

                    ' The same DIV-to-slot mapping repeats for every group. Only the group digits
                    ' change, from J0012 to J3012xx.
                    If odrSQL("tb2_DIV") = 31 Then
                        ' A row with DIV 31 writes its J0012 into J301201 here. Like every bare
                        ' value, an empty rendering is rewritten to NULL after the last group.
                        strSQL_u += ",J301201 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 32 Then
                        strSQL_u += ",J301202 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 33 Then
                        strSQL_u += ",J301203 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 34 Then
                        strSQL_u += ",J301204 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 35 Then
                        strSQL_u += ",J301205 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 36 Then
                        strSQL_u += ",J301206 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 37 Then
                        strSQL_u += ",J301207 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 38 Then
                        strSQL_u += ",J301208 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 39 Then
                        strSQL_u += ",J301209 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 40 Then
                        strSQL_u += ",J301210 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 41 Then
                        strSQL_u += ",J301211 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 42 Then
                        strSQL_u += ",J301212 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 43 Then
                        strSQL_u += ",J301213 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 44 Then
                        strSQL_u += ",J301214 =  " & odrSQL("tb2_J0012").ToString
                    End If
                    If odrSQL("tb2_DIV") = 45 Then
                        strSQL_u += ",J301215 =  " & odrSQL("tb2_J0012").ToString
                    End If

                    ' For DIV 40 this block writes J0013 into J301310. The value text is spliced
                    ' in as returned by ToString.
                    If odrSQL("tb2_DIV") = 31 Then
                        strSQL_u += ",J301301 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 32 Then
                        strSQL_u += ",J301302 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 33 Then
                        strSQL_u += ",J301303 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 34 Then
                        strSQL_u += ",J301304 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 35 Then
                        strSQL_u += ",J301305 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 36 Then
                        strSQL_u += ",J301306 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 37 Then
                        strSQL_u += ",J301307 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 38 Then
                        strSQL_u += ",J301308 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 39 Then
                        strSQL_u += ",J301309 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 40 Then
                        strSQL_u += ",J301310 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 41 Then
                        strSQL_u += ",J301311 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 42 Then
                        strSQL_u += ",J301312 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 43 Then
                        strSQL_u += ",J301313 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 44 Then
                        strSQL_u += ",J301314 =  " & odrSQL("tb2_J0013").ToString
                    End If
                    If odrSQL("tb2_DIV") = 45 Then
                        strSQL_u += ",J301315 =  " & odrSQL("tb2_J0013").ToString
                    End If

                    ' For DIV 43 this block writes J0014 into J301413.
                    If odrSQL("tb2_DIV") = 31 Then
                        strSQL_u += ",J301401 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 32 Then
                        strSQL_u += ",J301402 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 33 Then
                        strSQL_u += ",J301403 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 34 Then
                        strSQL_u += ",J301404 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 35 Then
                        strSQL_u += ",J301405 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 36 Then
                        strSQL_u += ",J301406 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 37 Then
                        strSQL_u += ",J301407 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 38 Then
                        strSQL_u += ",J301408 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 39 Then
                        strSQL_u += ",J301409 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 40 Then
                        strSQL_u += ",J301410 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 41 Then
                        strSQL_u += ",J301411 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 42 Then
                        strSQL_u += ",J301412 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 43 Then
                        strSQL_u += ",J301413 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 44 Then
                        strSQL_u += ",J301414 =  " & odrSQL("tb2_J0014").ToString
                    End If
                    If odrSQL("tb2_DIV") = 45 Then
                        strSQL_u += ",J301415 =  " & odrSQL("tb2_J0014").ToString
                    End If

                    ' For DIV 38 this block writes J0015 into J301508.
                    If odrSQL("tb2_DIV") = 31 Then
                        strSQL_u += ",J301501 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 32 Then
                        strSQL_u += ",J301502 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 33 Then
                        strSQL_u += ",J301503 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 34 Then
                        strSQL_u += ",J301504 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 35 Then
                        strSQL_u += ",J301505 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 36 Then
                        strSQL_u += ",J301506 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 37 Then
                        strSQL_u += ",J301507 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 38 Then
                        strSQL_u += ",J301508 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 39 Then
                        strSQL_u += ",J301509 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 40 Then
                        strSQL_u += ",J301510 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 41 Then
                        strSQL_u += ",J301511 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 42 Then
                        strSQL_u += ",J301512 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 43 Then
                        strSQL_u += ",J301513 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 44 Then
                        strSQL_u += ",J301514 =  " & odrSQL("tb2_J0015").ToString
                    End If
                    If odrSQL("tb2_DIV") = 45 Then
                        strSQL_u += ",J301515 =  " & odrSQL("tb2_J0015").ToString
                    End If

                    ' Group 17 follows group 15 directly, matching the gap in the select list.
                    If odrSQL("tb2_DIV") = 31 Then
                        ' For DIV 31 this block writes J0017 into J301701.
                        strSQL_u += ",J301701 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 32 Then
                        strSQL_u += ",J301702 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 33 Then
                        strSQL_u += ",J301703 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 34 Then
                        strSQL_u += ",J301704 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 35 Then
                        strSQL_u += ",J301705 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 36 Then
                        strSQL_u += ",J301706 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 37 Then
                        strSQL_u += ",J301707 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 38 Then
                        strSQL_u += ",J301708 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 39 Then
                        strSQL_u += ",J301709 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 40 Then
                        strSQL_u += ",J301710 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 41 Then
                        strSQL_u += ",J301711 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 42 Then
                        strSQL_u += ",J301712 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 43 Then
                        strSQL_u += ",J301713 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 44 Then
                        strSQL_u += ",J301714 =  " & odrSQL("tb2_J0017").ToString
                    End If
                    If odrSQL("tb2_DIV") = 45 Then
                        strSQL_u += ",J301715 =  " & odrSQL("tb2_J0017").ToString
                    End If

                    ' For DIV 44 this block writes J0018 into J301814.
                    If odrSQL("tb2_DIV") = 31 Then
                        strSQL_u += ",J301801 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 32 Then
                        strSQL_u += ",J301802 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 33 Then
                        strSQL_u += ",J301803 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 34 Then
                        strSQL_u += ",J301804 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 35 Then
                        strSQL_u += ",J301805 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 36 Then
                        strSQL_u += ",J301806 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 37 Then
                        strSQL_u += ",J301807 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 38 Then
                        strSQL_u += ",J301808 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 39 Then
                        strSQL_u += ",J301809 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 40 Then
                        strSQL_u += ",J301810 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 41 Then
                        strSQL_u += ",J301811 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 42 Then
                        strSQL_u += ",J301812 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 43 Then
                        strSQL_u += ",J301813 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 44 Then
                        strSQL_u += ",J301814 =  " & odrSQL("tb2_J0018").ToString
                    End If
                    If odrSQL("tb2_DIV") = 45 Then
                        strSQL_u += ",J301815 =  " & odrSQL("tb2_J0018").ToString
                    End If

                    ' This is the last group. A row with DIV 45 ends here with J301915, nine
                    ' assignments after NENDO.
                    If odrSQL("tb2_DIV") = 31 Then
                        ' For DIV 31 this block writes J0019 into J301901, so that row's statement
                        ' sets J301001, J301101, J301201, J301301, J301401, J301501, J301701,
                        ' J301801 and J301901.
                        strSQL_u += ",J301901 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 32 Then
                        strSQL_u += ",J301902 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 33 Then
                        strSQL_u += ",J301903 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 34 Then
                        strSQL_u += ",J301904 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 35 Then
                        strSQL_u += ",J301905 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 36 Then
                        strSQL_u += ",J301906 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 37 Then
                        strSQL_u += ",J301907 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 38 Then
                        strSQL_u += ",J301908 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 39 Then
                        strSQL_u += ",J301909 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 40 Then
                        strSQL_u += ",J301910 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 41 Then
                        strSQL_u += ",J301911 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 42 Then
                        strSQL_u += ",J301912 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 43 Then
                        strSQL_u += ",J301913 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 44 Then
                        strSQL_u += ",J301914 =  " & odrSQL("tb2_J0019").ToString
                    End If
                    If odrSQL("tb2_DIV") = 45 Then
                        strSQL_u += ",J301915 =  " & odrSQL("tb2_J0019").ToString
                    End If


                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQL_u = strSQL_u.Substring(0, nullPos) & (strSQL_u.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The where clause uses the key values read from tb1 in this row. NENDO is
                    ' quoted, and TCD and HCD are inserted as bare values. Every JISYFINP3 row
                    ' with that key receives the assignments.
                    strSQL_u += " where NENDO = '" & ToSqlText(odrSQL("tb1_NENDO")) & "'"
                    ' The & operator turns the TCD value into text. The inner join's equality test
                    ' leaves out rows whose key is NULL, so this key value is never NULL here.
                    strSQL_u += " and TCD = " & odrSQL("tb1_TCD")
                    ' HCD completes the key. The trailing semicolon ends the statement text sent
                    ' to db.
                    strSQL_u += " and HCD = " & odrSQL("tb1_HCD") & ";"

                    ' The update runs while the reader is still positioned on the current row. If
                    ' two joined rows share a key and a DIV, the one read later overwrites the
                    ' earlier values.
                    db.ExecuteSql(strSQL_u, -1)

                Loop
            End If
            ' This is reached only after every row's update has returned without throwing.
            blnRtnCode = True

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception. Callers therefore never see a False return from a failure.
            Throw New Exception("J07021FS7 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success and the exception path. It stays Nothing
            ' only if ExecuteSql2 threw before returning.
            If odrSQL IsNot Nothing Then
                ' Disposing the reader also closes it. This runs after the last Read, or after any
                ' exception thrown inside the loop.
                odrSQL.Dispose()
            End If
        End Try
        ' Only reached when the Try finished without an exception, so in practice the value
        ' returned here is True.
        Return blnRtnCode
    End Function

    ''' <summary>
    ''' Convert.ToString turns Nothing and DBNull.Value into an empty string. Every single quote is
    ''' then doubled, so a'b becomes a''b, and the caller wraps the result in quotes itself.
    ''' </summary>
    Private Shared Function ToSqlText(ByVal value As Object) As String
        ' Shared because it uses no instance state. Convert.ToString also accepts non-string
        ' values, such as a NENDO read back from the reader, and the value is only turned into
        ' text before the quotes are doubled.
        Return Convert.ToString(value).Replace("'", "''")
    End Function

End Class

' Copies, for one year and one TCD, per-DIV values from JISY08F221 into the positional slot
' columns of JISYFINP2. A single SELECT joins the two tables on NENDO, TCD and HCD and returns one
' row per matching DIV from 16 to 30. The loop then turns each joined row into its own UPDATE,
' built as text and passed to db.ExecuteSql while the reader over the SELECT is still open. The
' year and TCD are taken from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ at the moment the SELECT text is built, so
' both must hold their intended values before the call. Every failure leaves through one Catch,
' which rethrows.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True or throws; False is never returned, because the only path that skips setting
    ''' Result rethrows. For one year (gﾈﾝﾄﾞ) and one TCD (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ), each JISY08F221 row with
    ''' DIV 16 to 30 is copied into its own slot of the matching JISYFINP2 row. The JISYFINP2 row is
    ''' found by NENDO, TCD and HCD.
    ''' </summary>
    Public Function J07021FS6() As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained. If
        ' building the query or the ExecuteSql2 call throws, sqlRead is still Nothing and disposal
        ' is skipped.
        Dim sqlRead As Odbc.OdbcDataReader = Nothing
        Dim Result As Boolean = False

        ' The query is built by plain string concatenation, one column per statement. Every column
        ' gets an alias prefixed tb1_ or tb2_, because NENDO, TCD and HCD exist in both tables and
        ' the loop reads the reader by name. Without the prefixes the joined result would carry
        ' two columns with the same name, and a name lookup could not tell them apart.
        Dim strSQL As String = "select "

        ' The key columns NENDO, TCD and HCD are read back to build each UPDATE's WHERE clause.
        strSQL += " tb1.NENDO as tb1_NENDO"
        ' TCD and HCD are read back only from tb1. The join requires tb1 and tb2 to agree on them,
        ' so taking them from either side gives the same values.
        strSQL += ",tb1.TCD as tb1_TCD"
        ' HCD is the only key part not fixed by the WHERE clause below. Within one run, the joined
        ' rows therefore differ only by HCD and DIV, and each distinct HCD leads to UPDATEs with a
        ' different WHERE clause.
        strSQL += ",tb1.HCD as tb1_HCD"
        ' The JISYFINP2 slots come in ten groups (J2010 to J2019) of fifteen positions (01 to 15),
        ' 150 columns in all. Position nn belongs to DIV nn + 15.
        strSQL += ",tb1.J201001 as tb1_J201001"
        ' Group J2010 occupies J201001 to J201015. Position 02 here, for example, is the slot that
        ' the DIV 17 test writes from J0010.
        strSQL += ",tb1.J201002 as tb1_J201002"
        strSQL += ",tb1.J201003 as tb1_J201003"
        strSQL += ",tb1.J201004 as tb1_J201004"
        strSQL += ",tb1.J201005 as tb1_J201005"
        strSQL += ",tb1.J201006 as tb1_J201006"
        strSQL += ",tb1.J201007 as tb1_J201007"
        strSQL += ",tb1.J201008 as tb1_J201008"
        strSQL += ",tb1.J201009 as tb1_J201009"
        strSQL += ",tb1.J201010 as tb1_J201010"
        strSQL += ",tb1.J201011 as tb1_J201011"
        strSQL += ",tb1.J201012 as tb1_J201012"
        strSQL += ",tb1.J201013 as tb1_J201013"
        strSQL += ",tb1.J201014 as tb1_J201014"
        strSQL += ",tb1.J201015 as tb1_J201015"
        ' Group J2011, J201101 to J201115, receives J0011. For instance, DIV 25 gives position 10,
        ' so J0011 lands in J201110.
        strSQL += ",tb1.J201101 as tb1_J201101"
        strSQL += ",tb1.J201102 as tb1_J201102"
        strSQL += ",tb1.J201103 as tb1_J201103"
        strSQL += ",tb1.J201104 as tb1_J201104"
        strSQL += ",tb1.J201105 as tb1_J201105"
        strSQL += ",tb1.J201106 as tb1_J201106"
        strSQL += ",tb1.J201107 as tb1_J201107"
        strSQL += ",tb1.J201108 as tb1_J201108"
        strSQL += ",tb1.J201109 as tb1_J201109"
        strSQL += ",tb1.J201110 as tb1_J201110"
        strSQL += ",tb1.J201111 as tb1_J201111"
        strSQL += ",tb1.J201112 as tb1_J201112"
        strSQL += ",tb1.J201113 as tb1_J201113"
        strSQL += ",tb1.J201114 as tb1_J201114"
        strSQL += ",tb1.J201115 as tb1_J201115"
        ' Group J2012 receives J0012. DIV 30 gives position 15, the last column of this group,
        ' J201215.
        strSQL += ",tb1.J201201 as tb1_J201201"
        strSQL += ",tb1.J201202 as tb1_J201202"
        strSQL += ",tb1.J201203 as tb1_J201203"
        strSQL += ",tb1.J201204 as tb1_J201204"
        strSQL += ",tb1.J201205 as tb1_J201205"
        strSQL += ",tb1.J201206 as tb1_J201206"
        strSQL += ",tb1.J201207 as tb1_J201207"
        strSQL += ",tb1.J201208 as tb1_J201208"
        strSQL += ",tb1.J201209 as tb1_J201209"
        strSQL += ",tb1.J201210 as tb1_J201210"
        strSQL += ",tb1.J201211 as tb1_J201211"
        strSQL += ",tb1.J201212 as tb1_J201212"
        strSQL += ",tb1.J201213 as tb1_J201213"
        strSQL += ",tb1.J201214 as tb1_J201214"
        strSQL += ",tb1.J201215 as tb1_J201215"
        ' Group J2013 receives J0013 by the same position rule, running from DIV 16 into J201301
        ' up to DIV 30 into J201315.
        strSQL += ",tb1.J201301 as tb1_J201301"
        strSQL += ",tb1.J201302 as tb1_J201302"
        strSQL += ",tb1.J201303 as tb1_J201303"
        strSQL += ",tb1.J201304 as tb1_J201304"
        strSQL += ",tb1.J201305 as tb1_J201305"
        strSQL += ",tb1.J201306 as tb1_J201306"
        strSQL += ",tb1.J201307 as tb1_J201307"
        strSQL += ",tb1.J201308 as tb1_J201308"
        strSQL += ",tb1.J201309 as tb1_J201309"
        strSQL += ",tb1.J201310 as tb1_J201310"
        strSQL += ",tb1.J201311 as tb1_J201311"
        strSQL += ",tb1.J201312 as tb1_J201312"
        strSQL += ",tb1.J201313 as tb1_J201313"
        strSQL += ",tb1.J201314 as tb1_J201314"
        strSQL += ",tb1.J201315 as tb1_J201315"
        ' Group J2014 receives J0014. DIV 20 gives position 05, so its target is J201405.
        strSQL += ",tb1.J201401 as tb1_J201401"
        strSQL += ",tb1.J201402 as tb1_J201402"
        strSQL += ",tb1.J201403 as tb1_J201403"
        strSQL += ",tb1.J201404 as tb1_J201404"
        strSQL += ",tb1.J201405 as tb1_J201405"
        strSQL += ",tb1.J201406 as tb1_J201406"
        strSQL += ",tb1.J201407 as tb1_J201407"
        strSQL += ",tb1.J201408 as tb1_J201408"
        strSQL += ",tb1.J201409 as tb1_J201409"
        strSQL += ",tb1.J201410 as tb1_J201410"
        strSQL += ",tb1.J201411 as tb1_J201411"
        strSQL += ",tb1.J201412 as tb1_J201412"
        strSQL += ",tb1.J201413 as tb1_J201413"
        strSQL += ",tb1.J201414 as tb1_J201414"
        strSQL += ",tb1.J201415 as tb1_J201415"
        ' Group J2015 receives J0015. DIV 27 gives position 12, so its target is J201512.
        strSQL += ",tb1.J201501 as tb1_J201501"
        strSQL += ",tb1.J201502 as tb1_J201502"
        strSQL += ",tb1.J201503 as tb1_J201503"
        strSQL += ",tb1.J201504 as tb1_J201504"
        strSQL += ",tb1.J201505 as tb1_J201505"
        strSQL += ",tb1.J201506 as tb1_J201506"
        strSQL += ",tb1.J201507 as tb1_J201507"
        strSQL += ",tb1.J201508 as tb1_J201508"
        strSQL += ",tb1.J201509 as tb1_J201509"
        strSQL += ",tb1.J201510 as tb1_J201510"
        strSQL += ",tb1.J201511 as tb1_J201511"
        strSQL += ",tb1.J201512 as tb1_J201512"
        strSQL += ",tb1.J201513 as tb1_J201513"
        strSQL += ",tb1.J201514 as tb1_J201514"
        strSQL += ",tb1.J201515 as tb1_J201515"
        ' Group J2016 receives J0016. DIV 19 gives position 04, so its target is J201604.
        strSQL += ",tb1.J201601 as tb1_J201601"
        strSQL += ",tb1.J201602 as tb1_J201602"
        strSQL += ",tb1.J201603 as tb1_J201603"
        strSQL += ",tb1.J201604 as tb1_J201604"
        strSQL += ",tb1.J201605 as tb1_J201605"
        strSQL += ",tb1.J201606 as tb1_J201606"
        strSQL += ",tb1.J201607 as tb1_J201607"
        strSQL += ",tb1.J201608 as tb1_J201608"
        strSQL += ",tb1.J201609 as tb1_J201609"
        strSQL += ",tb1.J201610 as tb1_J201610"
        strSQL += ",tb1.J201611 as tb1_J201611"
        strSQL += ",tb1.J201612 as tb1_J201612"
        strSQL += ",tb1.J201613 as tb1_J201613"
        strSQL += ",tb1.J201614 as tb1_J201614"
        strSQL += ",tb1.J201615 as tb1_J201615"
        ' Group J2017 receives J0017. DIV 28 gives position 13, so its target is J201713.
        strSQL += ",tb1.J201701 as tb1_J201701"
        strSQL += ",tb1.J201702 as tb1_J201702"
        strSQL += ",tb1.J201703 as tb1_J201703"
        strSQL += ",tb1.J201704 as tb1_J201704"
        strSQL += ",tb1.J201705 as tb1_J201705"
        strSQL += ",tb1.J201706 as tb1_J201706"
        strSQL += ",tb1.J201707 as tb1_J201707"
        strSQL += ",tb1.J201708 as tb1_J201708"
        strSQL += ",tb1.J201709 as tb1_J201709"
        strSQL += ",tb1.J201710 as tb1_J201710"
        strSQL += ",tb1.J201711 as tb1_J201711"
        strSQL += ",tb1.J201712 as tb1_J201712"
        strSQL += ",tb1.J201713 as tb1_J201713"
        strSQL += ",tb1.J201714 as tb1_J201714"
        strSQL += ",tb1.J201715 as tb1_J201715"
        ' Group J2018 receives J0018. DIV 22 gives position 07, so its target is J201807.
        strSQL += ",tb1.J201801 as tb1_J201801"
        strSQL += ",tb1.J201802 as tb1_J201802"
        strSQL += ",tb1.J201803 as tb1_J201803"
        strSQL += ",tb1.J201804 as tb1_J201804"
        strSQL += ",tb1.J201805 as tb1_J201805"
        strSQL += ",tb1.J201806 as tb1_J201806"
        strSQL += ",tb1.J201807 as tb1_J201807"
        strSQL += ",tb1.J201808 as tb1_J201808"
        strSQL += ",tb1.J201809 as tb1_J201809"
        strSQL += ",tb1.J201810 as tb1_J201810"
        strSQL += ",tb1.J201811 as tb1_J201811"
        strSQL += ",tb1.J201812 as tb1_J201812"
        strSQL += ",tb1.J201813 as tb1_J201813"
        strSQL += ",tb1.J201814 as tb1_J201814"
        strSQL += ",tb1.J201815 as tb1_J201815"
        ' Group J2019 is the last of the ten and receives J0019. DIV 24 gives position 09, so its
        ' target is J201909.
        strSQL += ",tb1.J201901 as tb1_J201901"
        strSQL += ",tb1.J201902 as tb1_J201902"
        strSQL += ",tb1.J201903 as tb1_J201903"
        strSQL += ",tb1.J201904 as tb1_J201904"
        strSQL += ",tb1.J201905 as tb1_J201905"
        strSQL += ",tb1.J201906 as tb1_J201906"
        strSQL += ",tb1.J201907 as tb1_J201907"
        strSQL += ",tb1.J201908 as tb1_J201908"
        strSQL += ",tb1.J201909 as tb1_J201909"
        strSQL += ",tb1.J201910 as tb1_J201910"
        strSQL += ",tb1.J201911 as tb1_J201911"
        strSQL += ",tb1.J201912 as tb1_J201912"
        strSQL += ",tb1.J201913 as tb1_J201913"
        strSQL += ",tb1.J201914 as tb1_J201914"
        strSQL += ",tb1.J201915 as tb1_J201915"

        ' DIV chooses which of the fifteen positions in each group receives this row's values.
        strSQL += ",tb2.DIV as tb2_DIV"
        ' The ten source values J0010 to J0019 of one DIV row feed the ten groups J2010 to J2019
        ' in the same order.
        strSQL += ",tb2.J0010 as tb2_J0010"
        ' J0011 to J0019 are placed in the UPDATE without quotes. Their text from the reader must
        ' therefore already read as an SQL literal, such as a plain number. An empty text is
        ' turned into NULL after all blocks are appended.
        strSQL += ",tb2.J0011 as tb2_J0011"
        strSQL += ",tb2.J0012 as tb2_J0012"
        strSQL += ",tb2.J0013 as tb2_J0013"
        strSQL += ",tb2.J0014 as tb2_J0014"
        strSQL += ",tb2.J0015 as tb2_J0015"
        strSQL += ",tb2.J0016 as tb2_J0016"
        strSQL += ",tb2.J0017 as tb2_J0017"
        strSQL += ",tb2.J0018 as tb2_J0018"
        ' J0019 is the last selected column. The FROM clause that follows begins with a space,
        ' which keeps it apart from this alias in the final text.
        strSQL += ",tb2.J0019 as tb2_J0019"

        ' tb1 is also the table that the UPDATEs below change. The rows being read and the rows
        ' being written belong to the same JISYFINP2 data, and the reader stays open while they
        ' are written.
        strSQL += " from JISYFINP2 as tb1"
        ' Inner join: a JISYFINP2 row with no JISY08F221 row for the same NENDO, TCD and HCD is
        ' left untouched. A JISY08F221 row with no JISYFINP2 row produces no UPDATE, since nothing
        ' is inserted here.
        strSQL += " inner join JISY08F221 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' This range is what limits the slot positions to 01..15. A DIV outside it would match
        ' none of the tests below and would only rewrite NENDO.
        strSQL += " where tb2.DIV between 16 and 30"
        ' The year is quoted with single quotes doubled, so NENDO is compared as text.
        strSQL += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        ' TCD is compared unquoted, as a number, unlike NENDO.
        strSQL += " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows come back in DIV order. If two JISY08F221 rows share a key and a DIV, both write
        ' the same slot and the one read later wins.
        strSQL += " order by tb2.DIV;"
        ' A single Try covers both the SELECT and every UPDATE. An error in either one goes
        ' through the same Catch and is reported under this method's name.
        Try
            ' The reader returned here is consumed row by row in the loop. It is released only in
            ' the Finally block, after the last UPDATE has been issued or an exception has
            ' occurred.
            sqlRead = db.ExecuteSql2(strSQL, -1)

            ' An empty result skips the loop and still reaches Result = True, so "nothing to copy"
            ' counts as success.
            If sqlRead.HasRows Then

                ' Read returns False after the last joined row, which ends the loop. Each pass
                ' handles one row, that is one key with one DIV, and produces exactly one UPDATE
                ' statement.
                While sqlRead.Read

                    ' One UPDATE is built and run per joined row, so a key with several DIV values
                    ' gets several UPDATEs on the same JISYFINP2 row. Each writes a different
                    ' slot, so running them in DIV order gives the same end state as any other
                    ' order.
                    Dim strUPDSQL As String = "UPDATE JISYFINP2 SET "
                    ' NENDO is set to the value it already holds. This gives the SET list a fixed
                    ' first item, so every optional clause below can start with a comma, whichever
                    ' DIV matched.
                    strUPDSQL += " NENDO =  " & "'" & Replace(sqlRead("tb1_NENDO").ToString, "'", "''") & "'"

                    ' Slot rule for every block below: source column J001k goes to J201k followed
                    ' by the two-digit position DIV - 15. Examples: DIV 16 gives 01, DIV 30 gives
                    ' 15, and J0013 at DIV 23 lands in J201308. Because the read keeps DIV within
                    ' 16..30, exactly one test per block matches, so each UPDATE sets NENDO plus
                    ' ten columns.
                    If (sqlRead("tb2_DIV") = 16) Then
                        ' Only the J0010 group goes in as a quoted literal, with single quotes
                        ' doubled so the text stays one SQL string. A null J0010 prints as an
                        ' empty string, so the slot receives ''.
                        strUPDSQL += ",J201001 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    ' DIV 17 maps to position 02 (17 - 15 = 2), so J0010 goes into J201002. Each
                    ' test reads tb2_DIV from the reader again instead of keeping it in a
                    ' variable. All tests in one pass still see the same current row, because Read
                    ' is called only at the top of the loop.
                    If (sqlRead("tb2_DIV") = 17) Then
                        strUPDSQL += ",J201002 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    ' DIV 18 maps to position 03. The tests do not use ElseIf, so all fifteen are
                    ' evaluated for every row, even though at most one can be true.
                    If (sqlRead("tb2_DIV") = 18) Then
                        strUPDSQL += ",J201003 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    If (sqlRead("tb2_DIV") = 19) Then
                        strUPDSQL += ",J201004 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    If (sqlRead("tb2_DIV") = 20) Then
                        strUPDSQL += ",J201005 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    If (sqlRead("tb2_DIV") = 21) Then
                        strUPDSQL += ",J201006 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    If (sqlRead("tb2_DIV") = 22) Then
                        strUPDSQL += ",J201007 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    ' DIV 23 maps to position 08, so J0010 of a DIV 23 row goes into J201008.
                    If (sqlRead("tb2_DIV") = 23) Then
                        strUPDSQL += ",J201008 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    If (sqlRead("tb2_DIV") = 24) Then
                        strUPDSQL += ",J201009 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    ' DIV 25 gives position 10, the first two-digit position. The column names use
                    ' two digits throughout, 01 to 15, so the pattern does not change here.
                    If (sqlRead("tb2_DIV") = 25) Then
                        strUPDSQL += ",J201010 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    If (sqlRead("tb2_DIV") = 26) Then
                        strUPDSQL += ",J201011 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    If (sqlRead("tb2_DIV") = 27) Then
                        strUPDSQL += ",J201012 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    ' DIV 28 maps to position 13, so J0010 goes into J201013.
                    If (sqlRead("tb2_DIV") = 28) Then
                        strUPDSQL += ",J201013 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    If (sqlRead("tb2_DIV") = 29) Then
                        strUPDSQL += ",J201014 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    ' DIV 30, the top of the queried range, fills position 15, the last column of
                    ' the group, J201015.
                    If (sqlRead("tb2_DIV") = 30) Then
                        strUPDSQL += ",J201015 =  " & "'" & Replace(sqlRead("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    ' nullPos marks where the unquoted assignments begin. The NULL rewrite at the
                    ' end of the loop body touches only the text after this mark, so the quoted
                    ' J0010 assignment before it, which ends in '' when empty, is never changed.
                    ' Example: DIV 16, J0011 null, J0012 text 5. The tail ",J201101 =  ,J201201 =
                    ' 5…" gets a comma appended, so the last item also ends in "=  ,". The replace
                    ' turns every "=  ," into "=  NULL,", and TrimEnd strips the comma that was
                    ' added.
                    Dim nullPos As Integer = strUPDSQL.Length
                    ' From J0011 on, values are spliced in bare as their ToString text, with no
                    ' quotes, unlike the J0010 group above.
                    If (sqlRead("tb2_DIV") = 16) Then
                        ' DIV 16 writes J0011 into J201101. Keep the two spaces after the equals
                        ' sign exactly as written. The NULL rewrite searches for "=  ,", so an
                        ' assignment with different spacing and an empty value would not be turned
                        ' into NULL.
                        strUPDSQL += ",J201101 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 17) Then
                        strUPDSQL += ",J201102 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 18) Then
                        strUPDSQL += ",J201103 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 19) Then
                        strUPDSQL += ",J201104 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 20) Then
                        strUPDSQL += ",J201105 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 21) Then
                        strUPDSQL += ",J201106 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 22) Then
                        strUPDSQL += ",J201107 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 23) Then
                        strUPDSQL += ",J201108 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 24) Then
                        strUPDSQL += ",J201109 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 25) Then
                        strUPDSQL += ",J201110 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 26) Then
                        strUPDSQL += ",J201111 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 27) Then
                        strUPDSQL += ",J201112 =  " & sqlRead("tb2_J0011").ToString
                    End If
                    If (sqlRead("tb2_DIV") = 28) Then
                        strUPDSQL += ",J201113 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 29) Then
                        strUPDSQL += ",J201114 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 30) Then
                        strUPDSQL += ",J201115 =  " & sqlRead("tb2_J0011").ToString
                    End If

                    ' The J0012 block fills the third group. A J0012 whose text is 7, on a DIV 18
                    ' row, adds ",J201203 =  7" to the SET list.
                    If (sqlRead("tb2_DIV") = 16) Then
                        strUPDSQL += ",J201201 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 17) Then
                        strUPDSQL += ",J201202 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 18) Then
                        strUPDSQL += ",J201203 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 19) Then
                        strUPDSQL += ",J201204 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 20) Then
                        strUPDSQL += ",J201205 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 21) Then
                        strUPDSQL += ",J201206 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 22) Then
                        strUPDSQL += ",J201207 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 23) Then
                        strUPDSQL += ",J201208 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 24) Then
                        strUPDSQL += ",J201209 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 25) Then
                        strUPDSQL += ",J201210 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 26) Then
                        strUPDSQL += ",J201211 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 27) Then
                        strUPDSQL += ",J201212 =  " & sqlRead("tb2_J0012").ToString
                    End If
                    If (sqlRead("tb2_DIV") = 28) Then
                        strUPDSQL += ",J201213 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 29) Then
                        strUPDSQL += ",J201214 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 30) Then
                        strUPDSQL += ",J201215 =  " & sqlRead("tb2_J0012").ToString
                    End If

                    ' The J0013 block fills group J2013. With DIV 16 the column written is
                    ' J201301, and with DIV 30 it is J201315.
                    If (sqlRead("tb2_DIV") = 16) Then
                        strUPDSQL += ",J201301 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 17) Then
                        strUPDSQL += ",J201302 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 18) Then
                        strUPDSQL += ",J201303 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 19) Then
                        strUPDSQL += ",J201304 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 20) Then
                        strUPDSQL += ",J201305 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 21) Then
                        strUPDSQL += ",J201306 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 22) Then
                        strUPDSQL += ",J201307 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 23) Then
                        strUPDSQL += ",J201308 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 24) Then
                        strUPDSQL += ",J201309 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 25) Then
                        strUPDSQL += ",J201310 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 26) Then
                        strUPDSQL += ",J201311 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 27) Then
                        strUPDSQL += ",J201312 =  " & sqlRead("tb2_J0013").ToString
                    End If
                    If (sqlRead("tb2_DIV") = 28) Then
                        strUPDSQL += ",J201313 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 29) Then
                        strUPDSQL += ",J201314 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 30) Then
                        strUPDSQL += ",J201315 =  " & sqlRead("tb2_J0013").ToString
                    End If

                    ' The J0014 block works the same way. If J0014 is NULL for this row, the
                    ' assignment is appended with nothing after "=  " and becomes NULL in the
                    ' rewrite. Other positions in J2014 keep their stored values, since this
                    ' UPDATE sets only the position of its own DIV.
                    If (sqlRead("tb2_DIV") = 16) Then
                        strUPDSQL += ",J201401 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 17) Then
                        strUPDSQL += ",J201402 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 18) Then
                        strUPDSQL += ",J201403 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 19) Then
                        strUPDSQL += ",J201404 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 20) Then
                        strUPDSQL += ",J201405 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 21) Then
                        strUPDSQL += ",J201406 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 22) Then
                        strUPDSQL += ",J201407 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 23) Then
                        strUPDSQL += ",J201408 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 24) Then
                        strUPDSQL += ",J201409 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 25) Then
                        strUPDSQL += ",J201410 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 26) Then
                        strUPDSQL += ",J201411 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 27) Then
                        strUPDSQL += ",J201412 =  " & sqlRead("tb2_J0014").ToString
                    End If
                    If (sqlRead("tb2_DIV") = 28) Then
                        strUPDSQL += ",J201413 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 29) Then
                        strUPDSQL += ",J201414 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 30) Then
                        strUPDSQL += ",J201415 =  " & sqlRead("tb2_J0014").ToString
                    End If

                    ' The J0015 block fills group J2015. For a DIV 21 row the column written is
                    ' J201506.
                    If (sqlRead("tb2_DIV") = 16) Then
                        strUPDSQL += ",J201501 =  " & sqlRead("tb2_J0015").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 17) Then
                        strUPDSQL += ",J201502 =  " & sqlRead("tb2_J0015").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 18) Then
                        strUPDSQL += ",J201503 =  " & sqlRead("tb2_J0015").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 19) Then
                        strUPDSQL += ",J201504 =  " & sqlRead("tb2_J0015").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 20) Then
                        strUPDSQL += ",J201505 =  " & sqlRead("tb2_J0015").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 21) Then
                        strUPDSQL += ",J201506 =  " & sqlRead("tb2_J0015").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 22) Then
                        strUPDSQL += ",J201507 =  " & sqlRead("tb2_J0015").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 23) Then
                        strUPDSQL += ",J201508 =  " & sqlRead("tb2_J0015").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 24) Then
                        strUPDSQL += ",J201509 =  " & sqlRead("tb2_J0015").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 25) Then
                        strUPDSQL += ",J201510 =  " & sqlRead("tb2_J0015").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 26) Then
                        strUPDSQL += ",J201511 =  " & sqlRead("tb2_J0015").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 27) Then
                        strUPDSQL += ",J201512 =  " & sqlRead("tb2_J0015").ToString
                    End If
                    If (sqlRead("tb2_DIV") = 28) Then
                        strUPDSQL += ",J201513 =  " & sqlRead("tb2_J0015").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 29) Then
                        strUPDSQL += ",J201514 =  " & sqlRead("tb2_J0015").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 30) Then
                        strUPDSQL += ",J201515 =  " & sqlRead("tb2_J0015").ToString
                    End If
                    ' The J0016 block fills group J2016. For a DIV 26 row the column written is
                    ' J201611.
                    If (sqlRead("tb2_DIV") = 16) Then
                        strUPDSQL += ",J201601 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 17) Then
                        strUPDSQL += ",J201602 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 18) Then
                        strUPDSQL += ",J201603 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 19) Then
                        strUPDSQL += ",J201604 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 20) Then
                        strUPDSQL += ",J201605 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 21) Then
                        strUPDSQL += ",J201606 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 22) Then
                        strUPDSQL += ",J201607 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 23) Then
                        strUPDSQL += ",J201608 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 24) Then
                        strUPDSQL += ",J201609 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 25) Then
                        strUPDSQL += ",J201610 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 26) Then
                        strUPDSQL += ",J201611 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 27) Then
                        strUPDSQL += ",J201612 =  " & sqlRead("tb2_J0016").ToString
                    End If
                    If (sqlRead("tb2_DIV") = 28) Then
                        strUPDSQL += ",J201613 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 29) Then
                        strUPDSQL += ",J201614 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 30) Then
                        strUPDSQL += ",J201615 =  " & sqlRead("tb2_J0016").ToString
                    End If

                    ' Before this J0017 block, a row with DIV in range already carries NENDO plus
                    ' seven slot assignments, one each from J0010 to J0016. This block and the
                    ' next two add the remaining three.
                    If (sqlRead("tb2_DIV") = 16) Then
                        strUPDSQL += ",J201701 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 17) Then
                        strUPDSQL += ",J201702 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 18) Then
                        strUPDSQL += ",J201703 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 19) Then
                        strUPDSQL += ",J201704 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 20) Then
                        strUPDSQL += ",J201705 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 21) Then
                        strUPDSQL += ",J201706 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 22) Then
                        strUPDSQL += ",J201707 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 23) Then
                        strUPDSQL += ",J201708 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 24) Then
                        strUPDSQL += ",J201709 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 25) Then
                        strUPDSQL += ",J201710 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 26) Then
                        strUPDSQL += ",J201711 =  " & sqlRead("tb2_J0017").ToString
                    End If
                    If (sqlRead("tb2_DIV") = 27) Then
                        strUPDSQL += ",J201712 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 28) Then
                        strUPDSQL += ",J201713 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 29) Then
                        strUPDSQL += ",J201714 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 30) Then
                        strUPDSQL += ",J201715 =  " & sqlRead("tb2_J0017").ToString
                    End If

                    ' The J0018 block fills group J2018. For a DIV 29 row the column written is
                    ' J201814.
                    If (sqlRead("tb2_DIV") = 16) Then
                        strUPDSQL += ",J201801 =  " & sqlRead("tb2_J0018").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 17) Then
                        strUPDSQL += ",J201802 =  " & sqlRead("tb2_J0018").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 18) Then
                        strUPDSQL += ",J201803 =  " & sqlRead("tb2_J0018").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 19) Then
                        strUPDSQL += ",J201804 =  " & sqlRead("tb2_J0018").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 20) Then
                        strUPDSQL += ",J201805 =  " & sqlRead("tb2_J0018").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 21) Then
                        strUPDSQL += ",J201806 =  " & sqlRead("tb2_J0018").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 22) Then
                        strUPDSQL += ",J201807 =  " & sqlRead("tb2_J0018").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 23) Then
                        strUPDSQL += ",J201808 =  " & sqlRead("tb2_J0018").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 24) Then
                        strUPDSQL += ",J201809 =  " & sqlRead("tb2_J0018").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 25) Then
                        strUPDSQL += ",J201810 =  " & sqlRead("tb2_J0018").ToString
                    End If
                    If (sqlRead("tb2_DIV") = 26) Then
                        strUPDSQL += ",J201811 =  " & sqlRead("tb2_J0018").ToString
                    End If
                    If (sqlRead("tb2_DIV") = 27) Then
                        strUPDSQL += ",J201812 =  " & sqlRead("tb2_J0018").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 28) Then
                        strUPDSQL += ",J201813 =  " & sqlRead("tb2_J0018").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 29) Then
                        strUPDSQL += ",J201814 =  " & sqlRead("tb2_J0018").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 30) Then
                        strUPDSQL += ",J201815 =  " & sqlRead("tb2_J0018").ToString
                    End If
                    ' The J0019 block is the last one, so its assignment is the final item of the
                    ' SET list. This is why the rewrite appends a comma before searching: without
                    ' it, an empty J0019 would end the text with "=  " and not match "=  ,".
                    If (sqlRead("tb2_DIV") = 16) Then
                        strUPDSQL += ",J201901 =  " & sqlRead("tb2_J0019").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 17) Then
                        strUPDSQL += ",J201902 =  " & sqlRead("tb2_J0019").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 18) Then
                        strUPDSQL += ",J201903 =  " & sqlRead("tb2_J0019").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 19) Then
                        strUPDSQL += ",J201904 =  " & sqlRead("tb2_J0019").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 20) Then
                        strUPDSQL += ",J201905 =  " & sqlRead("tb2_J0019").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 21) Then
                        strUPDSQL += ",J201906 =  " & sqlRead("tb2_J0019").ToString
                    End If
                    If (sqlRead("tb2_DIV") = 22) Then
                        strUPDSQL += ",J201907 =  " & sqlRead("tb2_J0019").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 23) Then
                        strUPDSQL += ",J201908 =  " & sqlRead("tb2_J0019").ToString
                    End If
                    If (sqlRead("tb2_DIV") = 24) Then
                        strUPDSQL += ",J201909 =  " & sqlRead("tb2_J0019").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 25) Then
                        strUPDSQL += ",J201910 =  " & sqlRead("tb2_J0019").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 26) Then
                        strUPDSQL += ",J201911 =  " & sqlRead("tb2_J0019").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 27) Then
                        strUPDSQL += ",J201912 =  " & sqlRead("tb2_J0019").ToString
                    End If
                    If (sqlRead("tb2_DIV") = 28) Then
                        strUPDSQL += ",J201913 =  " & sqlRead("tb2_J0019").ToString
                    End If

                    If (sqlRead("tb2_DIV") = 29) Then
                        strUPDSQL += ",J201914 =  " & sqlRead("tb2_J0019").ToString
                    End If

                    ' With DIV 30, this is the last of all 150 slot columns, J201915.
                    If (sqlRead("tb2_DIV") = 30) Then
                        strUPDSQL += ",J201915 =  " & sqlRead("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strUPDSQL = strUPDSQL.Substring(0, nullPos) & (strUPDSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause reuses the key of the row just read, so each UPDATE targets
                    ' only the JISYFINP2 row that the join paired with this DIV row.
                    strUPDSQL += " where NENDO = " & "'" & Replace(sqlRead("tb1_NENDO").ToString, "'", "''") & "'"
                    ' TCD and HCD are appended unquoted, matching how TCD is filtered in the read
                    ' above.
                    strUPDSQL += " and TCD = " & sqlRead("tb1_TCD")
                    ' HCD is the last WHERE condition. Together with NENDO and TCD, it limits the
                    ' UPDATE to the key of the row just read. The statement ends with a semicolon,
                    ' like the SELECT.
                    strUPDSQL += " and HCD = " & sqlRead("tb1_HCD") & ";"

                    ' Each UPDATE runs as soon as its row is read. If one fails, the loop stops
                    ' and the exception is rethrown. UPDATEs already run stay applied, because
                    ' nothing in this method rolls them back.
                    Call db.ExecuteSql(strUPDSQL, -1)

                End While

            End If

            ' Reached only after every UPDATE has run without an exception.
            Result = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so callers can tell which copy step failed.
            Throw New Exception("J07021FS6 " + ex.Message, ex)
        Finally
            'クリア
            If sqlRead IsNot Nothing Then
                ' The reader is disposed on both success and failure. It stays open through the
                ' loop, while the UPDATEs run.
                sqlRead.Dispose()
            End If
        End Try

        ' Reached only through the normal exit from Try and Finally. On any exception, the Throw
        ' in Catch leaves before this point, after Finally has disposed the reader.
        Return Result

    End Function

End Class

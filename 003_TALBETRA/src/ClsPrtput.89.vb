' Copies per-category figures from JISY08F31D into JISYFINP2 for one gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' pair. A single select joins the two tables on NENDO, TCD and HCD and returns one row for each
' key and category. The loop turns each row into its own UPDATE aimed at the JISYFINP2 row it was
' joined from. The row's DIV value alone decides which columns that statement sets. A text pass
' then turns empty numeric values into NULL before the WHERE clause is added. The select and every
' update run through db, and the OdbcDataReader from System.Data.Odbc is disposed whether the run
' ends normally or with an exception.
Imports System.Data.Odbc

Partial Public Class ClsPrtput
    ''' <summary>
    ''' Copies the J0010 to J0019 figures of categories 10 to 18 from JISY08F31D into the matching
    ''' columns of JISYFINP2, for year gﾈﾝﾄﾞ and region gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. It returns True or throws.
    ''' </summary>
    Public Function J07034FS6() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader. If building or running the query throws first, there is nothing to dispose.
        Dim reader As OdbcDataReader = Nothing
        ' Becomes True only after the read-and-update loop has finished, or has been skipped
        ' because there were no rows.
        Dim bolRtn As Boolean = False
        ' The select list is built one column per line, and every column after the first starts
        ' with a comma. A column can be added or removed by one line, but the first column must
        ' never get a leading comma.
        Dim sql As String = "select "
        ' NENDO, TCD and HCD from tb1 form the key that the update uses to find its target row.
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        ' Every tb1 figure column is named J20, then a field number from 10 to 19, then a
        ' two-digit slot from 01 to 15. That gives 150 columns in this list. The tb1_ and tb2_
        ' prefixes on the aliases keep the two tables' names apart. The loop reads values by
        ' alias, so a renamed alias must also be renamed in the matching reader lookup.
        sql &= ",tb1.J201001 as tb1_J201001"
        sql &= ",tb1.J201002 as tb1_J201002"
        sql &= ",tb1.J201003 as tb1_J201003"
        sql &= ",tb1.J201004 as tb1_J201004"
        sql &= ",tb1.J201005 as tb1_J201005"
        sql &= ",tb1.J201006 as tb1_J201006"
        sql &= ",tb1.J201007 as tb1_J201007"
        sql &= ",tb1.J201008 as tb1_J201008"
        sql &= ",tb1.J201009 as tb1_J201009"
        sql &= ",tb1.J201010 as tb1_J201010"
        sql &= ",tb1.J201011 as tb1_J201011"
        sql &= ",tb1.J201012 as tb1_J201012"
        sql &= ",tb1.J201013 as tb1_J201013"
        sql &= ",tb1.J201014 as tb1_J201014"
        sql &= ",tb1.J201015 as tb1_J201015"
        sql &= ",tb1.J201101 as tb1_J201101"
        sql &= ",tb1.J201102 as tb1_J201102"
        sql &= ",tb1.J201103 as tb1_J201103"
        sql &= ",tb1.J201104 as tb1_J201104"
        sql &= ",tb1.J201105 as tb1_J201105"
        sql &= ",tb1.J201106 as tb1_J201106"
        sql &= ",tb1.J201107 as tb1_J201107"
        sql &= ",tb1.J201108 as tb1_J201108"
        sql &= ",tb1.J201109 as tb1_J201109"
        sql &= ",tb1.J201110 as tb1_J201110"
        sql &= ",tb1.J201111 as tb1_J201111"
        sql &= ",tb1.J201112 as tb1_J201112"
        sql &= ",tb1.J201113 as tb1_J201113"
        sql &= ",tb1.J201114 as tb1_J201114"
        sql &= ",tb1.J201115 as tb1_J201115"
        sql &= ",tb1.J201201 as tb1_J201201"
        sql &= ",tb1.J201202 as tb1_J201202"
        sql &= ",tb1.J201203 as tb1_J201203"
        sql &= ",tb1.J201204 as tb1_J201204"
        sql &= ",tb1.J201205 as tb1_J201205"
        sql &= ",tb1.J201206 as tb1_J201206"
        sql &= ",tb1.J201207 as tb1_J201207"
        sql &= ",tb1.J201208 as tb1_J201208"
        sql &= ",tb1.J201209 as tb1_J201209"
        sql &= ",tb1.J201210 as tb1_J201210"
        sql &= ",tb1.J201211 as tb1_J201211"
        sql &= ",tb1.J201212 as tb1_J201212"
        sql &= ",tb1.J201213 as tb1_J201213"
        sql &= ",tb1.J201214 as tb1_J201214"
        sql &= ",tb1.J201215 as tb1_J201215"
        sql &= ",tb1.J201301 as tb1_J201301"
        sql &= ",tb1.J201302 as tb1_J201302"
        sql &= ",tb1.J201303 as tb1_J201303"
        sql &= ",tb1.J201304 as tb1_J201304"
        sql &= ",tb1.J201305 as tb1_J201305"
        sql &= ",tb1.J201306 as tb1_J201306"
        sql &= ",tb1.J201307 as tb1_J201307"
        sql &= ",tb1.J201308 as tb1_J201308"
        sql &= ",tb1.J201309 as tb1_J201309"
        sql &= ",tb1.J201310 as tb1_J201310"
        sql &= ",tb1.J201311 as tb1_J201311"
        sql &= ",tb1.J201312 as tb1_J201312"
        sql &= ",tb1.J201313 as tb1_J201313"
        sql &= ",tb1.J201314 as tb1_J201314"
        sql &= ",tb1.J201315 as tb1_J201315"
        sql &= ",tb1.J201401 as tb1_J201401"
        sql &= ",tb1.J201402 as tb1_J201402"
        sql &= ",tb1.J201403 as tb1_J201403"
        sql &= ",tb1.J201404 as tb1_J201404"
        sql &= ",tb1.J201405 as tb1_J201405"
        sql &= ",tb1.J201406 as tb1_J201406"
        sql &= ",tb1.J201407 as tb1_J201407"
        sql &= ",tb1.J201408 as tb1_J201408"
        sql &= ",tb1.J201409 as tb1_J201409"
        sql &= ",tb1.J201410 as tb1_J201410"
        sql &= ",tb1.J201411 as tb1_J201411"
        sql &= ",tb1.J201412 as tb1_J201412"
        sql &= ",tb1.J201413 as tb1_J201413"
        sql &= ",tb1.J201414 as tb1_J201414"
        sql &= ",tb1.J201415 as tb1_J201415"
        sql &= ",tb1.J201501 as tb1_J201501"
        sql &= ",tb1.J201502 as tb1_J201502"
        sql &= ",tb1.J201503 as tb1_J201503"
        sql &= ",tb1.J201504 as tb1_J201504"
        sql &= ",tb1.J201505 as tb1_J201505"
        sql &= ",tb1.J201506 as tb1_J201506"
        sql &= ",tb1.J201507 as tb1_J201507"
        sql &= ",tb1.J201508 as tb1_J201508"
        sql &= ",tb1.J201509 as tb1_J201509"
        sql &= ",tb1.J201510 as tb1_J201510"
        sql &= ",tb1.J201511 as tb1_J201511"
        sql &= ",tb1.J201512 as tb1_J201512"
        sql &= ",tb1.J201513 as tb1_J201513"
        sql &= ",tb1.J201514 as tb1_J201514"
        sql &= ",tb1.J201515 as tb1_J201515"
        sql &= ",tb1.J201601 as tb1_J201601"
        sql &= ",tb1.J201602 as tb1_J201602"
        sql &= ",tb1.J201603 as tb1_J201603"
        sql &= ",tb1.J201604 as tb1_J201604"
        sql &= ",tb1.J201605 as tb1_J201605"
        sql &= ",tb1.J201606 as tb1_J201606"
        sql &= ",tb1.J201607 as tb1_J201607"
        sql &= ",tb1.J201608 as tb1_J201608"
        sql &= ",tb1.J201609 as tb1_J201609"
        sql &= ",tb1.J201610 as tb1_J201610"
        sql &= ",tb1.J201611 as tb1_J201611"
        sql &= ",tb1.J201612 as tb1_J201612"
        sql &= ",tb1.J201613 as tb1_J201613"
        sql &= ",tb1.J201614 as tb1_J201614"
        sql &= ",tb1.J201615 as tb1_J201615"
        sql &= ",tb1.J201701 as tb1_J201701"
        sql &= ",tb1.J201702 as tb1_J201702"
        sql &= ",tb1.J201703 as tb1_J201703"
        sql &= ",tb1.J201704 as tb1_J201704"
        sql &= ",tb1.J201705 as tb1_J201705"
        sql &= ",tb1.J201706 as tb1_J201706"
        sql &= ",tb1.J201707 as tb1_J201707"
        sql &= ",tb1.J201708 as tb1_J201708"
        sql &= ",tb1.J201709 as tb1_J201709"
        sql &= ",tb1.J201710 as tb1_J201710"
        sql &= ",tb1.J201711 as tb1_J201711"
        sql &= ",tb1.J201712 as tb1_J201712"
        sql &= ",tb1.J201713 as tb1_J201713"
        sql &= ",tb1.J201714 as tb1_J201714"
        sql &= ",tb1.J201715 as tb1_J201715"
        sql &= ",tb1.J201801 as tb1_J201801"
        sql &= ",tb1.J201802 as tb1_J201802"
        sql &= ",tb1.J201803 as tb1_J201803"
        sql &= ",tb1.J201804 as tb1_J201804"
        sql &= ",tb1.J201805 as tb1_J201805"
        sql &= ",tb1.J201806 as tb1_J201806"
        sql &= ",tb1.J201807 as tb1_J201807"
        sql &= ",tb1.J201808 as tb1_J201808"
        sql &= ",tb1.J201809 as tb1_J201809"
        sql &= ",tb1.J201810 as tb1_J201810"
        sql &= ",tb1.J201811 as tb1_J201811"
        sql &= ",tb1.J201812 as tb1_J201812"
        sql &= ",tb1.J201813 as tb1_J201813"
        sql &= ",tb1.J201814 as tb1_J201814"
        sql &= ",tb1.J201815 as tb1_J201815"
        sql &= ",tb1.J201901 as tb1_J201901"
        sql &= ",tb1.J201902 as tb1_J201902"
        sql &= ",tb1.J201903 as tb1_J201903"
        sql &= ",tb1.J201904 as tb1_J201904"
        sql &= ",tb1.J201905 as tb1_J201905"
        sql &= ",tb1.J201906 as tb1_J201906"
        sql &= ",tb1.J201907 as tb1_J201907"
        sql &= ",tb1.J201908 as tb1_J201908"
        sql &= ",tb1.J201909 as tb1_J201909"
        sql &= ",tb1.J201910 as tb1_J201910"
        sql &= ",tb1.J201911 as tb1_J201911"
        sql &= ",tb1.J201912 as tb1_J201912"
        sql &= ",tb1.J201913 as tb1_J201913"
        sql &= ",tb1.J201914 as tb1_J201914"
        sql &= ",tb1.J201915 as tb1_J201915"

        ' DIV is the category number that picks the target slot. Each test in the loop compares it
        ' against one of the values 10 to 18.
        sql &= ",tb2.DIV as tb2_DIV"
        ' J0010 to J0019 feed the J2010 to J2019 column groups of JISYFINP2 in the same order, so
        ' J0013 always lands in a J2013xx column. Of these ten, only J0010 is later written as a
        ' quoted literal.
        sql &= ",tb2.J0010 as tb2_J0010"
        sql &= ",tb2.J0011 as tb2_J0011"
        sql &= ",tb2.J0012 as tb2_J0012"
        sql &= ",tb2.J0013 as tb2_J0013"
        sql &= ",tb2.J0014 as tb2_J0014"
        sql &= ",tb2.J0015 as tb2_J0015"
        sql &= ",tb2.J0016 as tb2_J0016"
        sql &= ",tb2.J0017 as tb2_J0017"
        sql &= ",tb2.J0018 as tb2_J0018"
        sql &= ",tb2.J0019 as tb2_J0019"

        ' The filter added below limits tb1 by NENDO and TCD only, not by HCD. So in one call,
        ' every HCD under that year and TCD that has matching JISY08F31D rows is processed.
        sql &= " from JISYFINP2 as tb1"
        ' This is an inner join. A JISYFINP2 row with no JISY08F31D row for a category gets no
        ' update for that category, so those columns keep their previous values.
        sql &= " inner join JISY08F31D as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN includes both ends. That gives nine categories, 10 through 18, which map onto
        ' the nine slots 01 to 09 in the update columns.
        sql &= " where tb2.DIV between 10 and 18"

        ' Only the current year and region are read. The year is quoted with its single quotes
        ' doubled, and the region number goes in unquoted. Updates run in DIV order. If the join
        ' gives more than one row for the same key and DIV, the update that runs last decides the
        ' stored values.
        sql &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' The whole read-and-update run sits in one Try. An exception from any single UPDATE stops
        ' the loop at that row, and the rows after it are never processed.
        Try
            ' ExecuteSql2 returns the reader. It stays open while the loop sends its updates
            ' through db.ExecuteSql, and it is released only in the Finally block.
            reader = db.ExecuteSql2(sql, -1)
            ' With no rows, the loop is skipped, nothing is updated, and the routine still reports
            ' success.
            If reader.HasRows = True Then
                ' Rows arrive in ascending DIV order, as the query requests. Each pass builds and
                ' runs one complete statement before the next Read moves on.
                While reader.Read()

                    ' Each row gets a fresh statement, because the columns it sets depend on that
                    ' row's DIV alone.
                    Dim setsql As String = "UPDATE JISYFINP2 SET "

                    ' This sets NENDO to the value it already holds, so it changes nothing. It
                    ' keeps the SET list from ever being empty, and it lets every column added
                    ' below start with a comma.
                    setsql += " NENDO =  " & "'" + reader("tb1_NENDO").ToString.Replace("'", "''") + "'"

                    ' Target column names are J20, then the field number, then a slot equal to DIV
                    ' minus 9 as two digits. For example, a DIV 14 row writes J0010 to J201005 and
                    ' J0016 to J201605. The DIV tests exclude each other, so each row sets exactly
                    ' one column in each of the ten groups.
                    If reader("tb2_DIV") = 10 Then
                        ' This value is always wrapped in quotes. A NULL J0010 therefore becomes
                        ' the empty text '' rather than NULL, and the NULL pass below never
                        ' reaches it. For a DIV 10 row whose J0010 is abc, this appends ,J201001 =
                        ' 'abc'.
                        setsql += ",J201001 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' The query admits only DIV values from 10 to 18, and BETWEEN never matches
                    ' NULL. So DIV always holds a number here, and exactly one of the nine tests
                    ' in each group matches every row.
                    If reader("tb2_DIV") = 11 Then
                        setsql += ",J201002 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 12 Then
                        setsql += ",J201003 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 13 Then
                        setsql += ",J201004 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 14 Then
                        setsql += ",J201005 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 15 Then
                        setsql += ",J201006 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 16 Then
                        setsql += ",J201007 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 17 Then
                        setsql += ",J201008 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' Slot 09 is the highest slot any row writes, since DIV 18 minus 9 gives 9.
                    If reader("tb2_DIV") = 18 Then
                        setsql += ",J201009 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' nullPos marks where the unquoted numeric assignments begin. The NULL pass
                    ' later works only on the text after this position. The quoted NENDO and J0010
                    ' literals before it are left as they are, even if their content happens to
                    ' contain an empty-assignment pattern.
                    Dim nullPos As Integer = setsql.Length
                    ' From here on, values are appended without quotes, so the database reads them
                    ' as numbers. Only J0010 is written as a quoted text literal, with its single
                    ' quotes doubled.
                    If reader("tb2_DIV") = 10 Then
                        ' J0011 goes to the J2011 group. For example, a DIV 13 row whose J0011 is
                        ' 250 appends ,J201104 =  250. A NULL J0011 appends ,J201104 =  with
                        ' nothing after it, and the NULL pass completes that later.
                        setsql &= ",J201101 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        setsql &= ",J201102 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        setsql &= ",J201103 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        setsql &= ",J201104 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        setsql &= ",J201105 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        setsql &= ",J201106 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        setsql &= ",J201107 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        setsql &= ",J201108 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        setsql &= ",J201109 =  " + reader("tb2_J0011").ToString
                    End If

                    ' J0012 fills the J2012 group with the same slot rule, so a DIV 18 row writes
                    ' J201209.
                    If reader("tb2_DIV") = 10 Then
                        setsql &= ",J201201 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        setsql &= ",J201202 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        setsql &= ",J201203 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        setsql &= ",J201204 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        setsql &= ",J201205 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        setsql &= ",J201206 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        setsql &= ",J201207 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        setsql &= ",J201208 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        setsql &= ",J201209 =  " + reader("tb2_J0012").ToString
                    End If

                    ' J0013 goes to the J2013 group. The numeric groups differ only in their
                    ' source field and column prefix. Each assignment must keep the exact "=  "
                    ' with two spaces and must be appended after nullPos, because the NULL pass
                    ' searches for that exact text.
                    If reader("tb2_DIV") = 10 Then
                        setsql &= ",J201301 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        setsql &= ",J201302 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        setsql &= ",J201303 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        setsql &= ",J201304 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        setsql &= ",J201305 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        setsql &= ",J201306 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        setsql &= ",J201307 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        setsql &= ",J201308 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        setsql &= ",J201309 =  " + reader("tb2_J0013").ToString
                    End If

                    ' J0014 goes to the J2014 group, so a DIV 10 row writes J201401.
                    If reader("tb2_DIV") = 10 Then
                        setsql &= ",J201401 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        setsql &= ",J201402 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        setsql &= ",J201403 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        setsql &= ",J201404 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        setsql &= ",J201405 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        setsql &= ",J201406 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        setsql &= ",J201407 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        setsql &= ",J201408 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        setsql &= ",J201409 =  " + reader("tb2_J0014").ToString
                    End If

                    ' J0015 goes to the J2015 group, so a DIV 15 row writes J201506.
                    If reader("tb2_DIV") = 10 Then
                        setsql &= ",J201501 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        setsql &= ",J201502 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        setsql &= ",J201503 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        setsql &= ",J201504 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        setsql &= ",J201505 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        setsql &= ",J201506 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        setsql &= ",J201507 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        setsql &= ",J201508 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        setsql &= ",J201509 =  " + reader("tb2_J0015").ToString
                    End If

                    ' J0016 goes to the J2016 group, so a DIV 11 row writes J201602.
                    If reader("tb2_DIV") = 10 Then
                        setsql &= ",J201601 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        setsql &= ",J201602 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        setsql &= ",J201603 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        setsql &= ",J201604 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        setsql &= ",J201605 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        setsql &= ",J201606 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        setsql &= ",J201607 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        setsql &= ",J201608 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        setsql &= ",J201609 =  " + reader("tb2_J0016").ToString
                    End If

                    ' J0017 goes to the J2017 group, so a DIV 17 row writes J201708.
                    If reader("tb2_DIV") = 10 Then
                        setsql &= ",J201701 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        setsql &= ",J201702 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        setsql &= ",J201703 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        setsql &= ",J201704 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        setsql &= ",J201705 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        setsql &= ",J201706 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        setsql &= ",J201707 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        setsql &= ",J201708 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        setsql &= ",J201709 =  " + reader("tb2_J0017").ToString
                    End If

                    ' J0018 goes to the J2018 group, so a DIV 12 row writes J201803.
                    If reader("tb2_DIV") = 10 Then
                        setsql &= ",J201801 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        setsql &= ",J201802 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        setsql &= ",J201803 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        setsql &= ",J201804 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        setsql &= ",J201805 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        setsql &= ",J201806 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        setsql &= ",J201807 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        setsql &= ",J201808 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        setsql &= ",J201809 =  " + reader("tb2_J0018").ToString
                    End If

                    ' J0019 closes the SET list, and its assignment has no comma after it. That is
                    ' why the NULL pass appends a comma before it searches. For example, on a DIV
                    ' 12 row with J0018 empty and J0019 equal to 5, the tail ,J201803 =  ,J201903
                    ' =  5 gets a comma appended. Its empty assignment becomes J201803 =  NULL,
                    ' and TrimEnd then drops the added comma. An empty J0019 alone would likewise
                    ' become ,J201903 =  NULL.
                    If reader("tb2_DIV") = 10 Then
                        setsql &= ",J201901 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        setsql &= ",J201902 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        setsql &= ",J201903 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        setsql &= ",J201904 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        setsql &= ",J201905 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        setsql &= ",J201906 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        setsql &= ",J201907 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        setsql &= ",J201908 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        setsql &= ",J201909 =  " + reader("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    setsql = setsql.Substring(0, nullPos) & (setsql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause reuses the key of the joined tb1 row, so each update lands
                    ' on the same JISYFINP2 row the figures were matched to. TCD and HCD are
                    ' appended without quotes, as numbers.
                    setsql += " where NENDO = '" & reader("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & reader("tb1_TCD") & " and HCD = " & reader("tb1_HCD") & ";"

                    ' There is one UPDATE per joined row, so a JISYFINP2 row can receive up to
                    ' nine statements, one per category.
                    db.ExecuteSql(setsql, -1)

                End While
            End If

            ' This is reached only after every row has been updated without an exception.
            bolRtn = True

        Catch ex As Exception
            ' The routine name is put in front of the message, and the original exception is kept
            ' as the inner exception, so callers can still see the underlying database error.
            Throw New Exception("J07034FS6 " + ex.Message, ex)
        Finally
            ' This runs on success and on failure, so the reader is released even when an update
            ' throws partway through. Nothing in this routine rolls back updates already executed
            ' before the failure.
            If reader IsNot Nothing Then
                ' Disposing the reader also closes it. This is the only place in the routine where
                ' the reader is released.
                reader.Dispose()
            End If
        End Try
        ' Every failure is rethrown, so a normal return always carries True. Callers learn of
        ' errors only through the exception.
        Return bolRtn
    End Function

End Class

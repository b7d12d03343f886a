' Copies values from JISY08KF731 rows into numbered slot columns of the matching JISYFINP2 rows,
' for one NENDO value gﾈﾝﾄﾞ and one TCD value gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ held outside this function.
' J070311FS6 first reads the inner join of the two tables on NENDO, TCD and HCD. It keeps only tb2
' rows whose KBN equals the passed 区分 value and whose DIV lies between 10 and 18. For every joined
' row it builds one UPDATE that writes tb2's J0010 through J0019 into the tb1 columns whose last
' two digits are DIV minus 9, and runs it through db before reading the next row. The reader is
' disposed whether the work succeeds or fails, and any failure is rethrown with the function name
' put in front of its message.
Option Explicit On
Imports Microsoft.VisualBasic

Partial Public Class ClsPrtput

    '                        'J070311FS6(区分(F17))
    Public Function J070311FS6(ByVal g区分 As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader; if the query call itself throws, there is nothing to dispose.
        Dim cls1 As Odbc.OdbcDataReader = Nothing

        ' The return value stays False only until the loop finishes; because every exception is
        ' rethrown, a caller in practice sees either True or an exception.
        J070311FS6 = False

        ' The SELECT text is built by concatenation, and each column gets a tb1_ or tb2_ alias
        ' because both tables carry NENDO, TCD and HCD. The loop reads fields back by these
        ' aliases, so renaming an alias here needs the same change in the Item calls below.
        Dim sqlst As String = "select "
        sqlst = sqlst & " tb1.NENDO as tb1_NENDO"
        sqlst = sqlst & ",tb1.TCD as tb1_TCD"
        sqlst = sqlst & ",tb1.HCD as tb1_HCD"
        sqlst = sqlst & ",tb1.J201001 as tb1_J201001"
        sqlst = sqlst & ",tb1.J201002 as tb1_J201002"
        sqlst = sqlst & ",tb1.J201003 as tb1_J201003"
        sqlst = sqlst & ",tb1.J201004 as tb1_J201004"
        sqlst = sqlst & ",tb1.J201005 as tb1_J201005"
        sqlst = sqlst & ",tb1.J201006 as tb1_J201006"
        sqlst = sqlst & ",tb1.J201007 as tb1_J201007"
        sqlst = sqlst & ",tb1.J201008 as tb1_J201008"
        sqlst = sqlst & ",tb1.J201009 as tb1_J201009"
        sqlst = sqlst & ",tb1.J201010 as tb1_J201010"
        sqlst = sqlst & ",tb1.J201011 as tb1_J201011"
        sqlst = sqlst & ",tb1.J201012 as tb1_J201012"
        sqlst = sqlst & ",tb1.J201013 as tb1_J201013"
        sqlst = sqlst & ",tb1.J201014 as tb1_J201014"
        sqlst = sqlst & ",tb1.J201015 as tb1_J201015"
        sqlst = sqlst & ",tb1.J201101 as tb1_J201101"
        sqlst = sqlst & ",tb1.J201102 as tb1_J201102"
        sqlst = sqlst & ",tb1.J201103 as tb1_J201103"
        sqlst = sqlst & ",tb1.J201104 as tb1_J201104"
        sqlst = sqlst & ",tb1.J201105 as tb1_J201105"
        sqlst = sqlst & ",tb1.J201106 as tb1_J201106"
        sqlst = sqlst & ",tb1.J201107 as tb1_J201107"
        sqlst = sqlst & ",tb1.J201108 as tb1_J201108"
        sqlst = sqlst & ",tb1.J201109 as tb1_J201109"
        sqlst = sqlst & ",tb1.J201110 as tb1_J201110"
        sqlst = sqlst & ",tb1.J201111 as tb1_J201111"
        sqlst = sqlst & ",tb1.J201112 as tb1_J201112"
        sqlst = sqlst & ",tb1.J201113 as tb1_J201113"
        sqlst = sqlst & ",tb1.J201114 as tb1_J201114"
        sqlst = sqlst & ",tb1.J201115 as tb1_J201115"
        sqlst = sqlst & ",tb1.J201201 as tb1_J201201"
        sqlst = sqlst & ",tb1.J201202 as tb1_J201202"
        sqlst = sqlst & ",tb1.J201203 as tb1_J201203"
        sqlst = sqlst & ",tb1.J201204 as tb1_J201204"
        sqlst = sqlst & ",tb1.J201205 as tb1_J201205"
        sqlst = sqlst & ",tb1.J201206 as tb1_J201206"
        sqlst = sqlst & ",tb1.J201207 as tb1_J201207"
        sqlst = sqlst & ",tb1.J201208 as tb1_J201208"
        sqlst = sqlst & ",tb1.J201209 as tb1_J201209"
        sqlst = sqlst & ",tb1.J201210 as tb1_J201210"
        sqlst = sqlst & ",tb1.J201211 as tb1_J201211"
        sqlst = sqlst & ",tb1.J201212 as tb1_J201212"
        sqlst = sqlst & ",tb1.J201213 as tb1_J201213"
        sqlst = sqlst & ",tb1.J201214 as tb1_J201214"
        sqlst = sqlst & ",tb1.J201215 as tb1_J201215"
        sqlst = sqlst & ",tb1.J201301 as tb1_J201301"
        sqlst = sqlst & ",tb1.J201302 as tb1_J201302"
        sqlst = sqlst & ",tb1.J201303 as tb1_J201303"
        sqlst = sqlst & ",tb1.J201304 as tb1_J201304"
        sqlst = sqlst & ",tb1.J201305 as tb1_J201305"
        sqlst = sqlst & ",tb1.J201306 as tb1_J201306"
        sqlst = sqlst & ",tb1.J201307 as tb1_J201307"
        sqlst = sqlst & ",tb1.J201308 as tb1_J201308"
        sqlst = sqlst & ",tb1.J201309 as tb1_J201309"
        sqlst = sqlst & ",tb1.J201310 as tb1_J201310"
        sqlst = sqlst & ",tb1.J201311 as tb1_J201311"
        sqlst = sqlst & ",tb1.J201312 as tb1_J201312"
        sqlst = sqlst & ",tb1.J201313 as tb1_J201313"
        sqlst = sqlst & ",tb1.J201314 as tb1_J201314"
        sqlst = sqlst & ",tb1.J201315 as tb1_J201315"
        sqlst = sqlst & ",tb1.J201401 as tb1_J201401"
        sqlst = sqlst & ",tb1.J201402 as tb1_J201402"
        sqlst = sqlst & ",tb1.J201403 as tb1_J201403"
        sqlst = sqlst & ",tb1.J201404 as tb1_J201404"
        sqlst = sqlst & ",tb1.J201405 as tb1_J201405"
        sqlst = sqlst & ",tb1.J201406 as tb1_J201406"
        sqlst = sqlst & ",tb1.J201407 as tb1_J201407"
        sqlst = sqlst & ",tb1.J201408 as tb1_J201408"
        sqlst = sqlst & ",tb1.J201409 as tb1_J201409"
        sqlst = sqlst & ",tb1.J201410 as tb1_J201410"
        sqlst = sqlst & ",tb1.J201411 as tb1_J201411"
        sqlst = sqlst & ",tb1.J201412 as tb1_J201412"
        sqlst = sqlst & ",tb1.J201413 as tb1_J201413"
        sqlst = sqlst & ",tb1.J201414 as tb1_J201414"
        sqlst = sqlst & ",tb1.J201415 as tb1_J201415"
        sqlst = sqlst & ",tb1.J201501 as tb1_J201501"
        sqlst = sqlst & ",tb1.J201502 as tb1_J201502"
        sqlst = sqlst & ",tb1.J201503 as tb1_J201503"
        sqlst = sqlst & ",tb1.J201504 as tb1_J201504"
        sqlst = sqlst & ",tb1.J201505 as tb1_J201505"
        sqlst = sqlst & ",tb1.J201506 as tb1_J201506"
        sqlst = sqlst & ",tb1.J201507 as tb1_J201507"
        sqlst = sqlst & ",tb1.J201508 as tb1_J201508"
        sqlst = sqlst & ",tb1.J201509 as tb1_J201509"
        sqlst = sqlst & ",tb1.J201510 as tb1_J201510"
        sqlst = sqlst & ",tb1.J201511 as tb1_J201511"
        sqlst = sqlst & ",tb1.J201512 as tb1_J201512"
        sqlst = sqlst & ",tb1.J201513 as tb1_J201513"
        sqlst = sqlst & ",tb1.J201514 as tb1_J201514"
        sqlst = sqlst & ",tb1.J201515 as tb1_J201515"
        sqlst = sqlst & ",tb1.J201601 as tb1_J201601"
        sqlst = sqlst & ",tb1.J201602 as tb1_J201602"
        sqlst = sqlst & ",tb1.J201603 as tb1_J201603"
        sqlst = sqlst & ",tb1.J201604 as tb1_J201604"
        sqlst = sqlst & ",tb1.J201605 as tb1_J201605"
        sqlst = sqlst & ",tb1.J201606 as tb1_J201606"
        sqlst = sqlst & ",tb1.J201607 as tb1_J201607"
        sqlst = sqlst & ",tb1.J201608 as tb1_J201608"
        sqlst = sqlst & ",tb1.J201609 as tb1_J201609"
        sqlst = sqlst & ",tb1.J201610 as tb1_J201610"
        sqlst = sqlst & ",tb1.J201611 as tb1_J201611"
        sqlst = sqlst & ",tb1.J201612 as tb1_J201612"
        sqlst = sqlst & ",tb1.J201613 as tb1_J201613"
        sqlst = sqlst & ",tb1.J201614 as tb1_J201614"
        sqlst = sqlst & ",tb1.J201615 as tb1_J201615"
        sqlst = sqlst & ",tb1.J201701 as tb1_J201701"
        sqlst = sqlst & ",tb1.J201702 as tb1_J201702"
        sqlst = sqlst & ",tb1.J201703 as tb1_J201703"
        sqlst = sqlst & ",tb1.J201704 as tb1_J201704"
        sqlst = sqlst & ",tb1.J201705 as tb1_J201705"
        sqlst = sqlst & ",tb1.J201706 as tb1_J201706"
        sqlst = sqlst & ",tb1.J201707 as tb1_J201707"
        sqlst = sqlst & ",tb1.J201708 as tb1_J201708"
        sqlst = sqlst & ",tb1.J201709 as tb1_J201709"
        sqlst = sqlst & ",tb1.J201710 as tb1_J201710"
        sqlst = sqlst & ",tb1.J201711 as tb1_J201711"
        sqlst = sqlst & ",tb1.J201712 as tb1_J201712"
        sqlst = sqlst & ",tb1.J201713 as tb1_J201713"
        sqlst = sqlst & ",tb1.J201714 as tb1_J201714"
        sqlst = sqlst & ",tb1.J201715 as tb1_J201715"
        sqlst = sqlst & ",tb1.J201801 as tb1_J201801"
        sqlst = sqlst & ",tb1.J201802 as tb1_J201802"
        sqlst = sqlst & ",tb1.J201803 as tb1_J201803"
        sqlst = sqlst & ",tb1.J201804 as tb1_J201804"
        sqlst = sqlst & ",tb1.J201805 as tb1_J201805"
        sqlst = sqlst & ",tb1.J201806 as tb1_J201806"
        sqlst = sqlst & ",tb1.J201807 as tb1_J201807"
        sqlst = sqlst & ",tb1.J201808 as tb1_J201808"
        sqlst = sqlst & ",tb1.J201809 as tb1_J201809"
        sqlst = sqlst & ",tb1.J201810 as tb1_J201810"
        sqlst = sqlst & ",tb1.J201811 as tb1_J201811"
        sqlst = sqlst & ",tb1.J201812 as tb1_J201812"
        sqlst = sqlst & ",tb1.J201813 as tb1_J201813"
        sqlst = sqlst & ",tb1.J201814 as tb1_J201814"
        sqlst = sqlst & ",tb1.J201815 as tb1_J201815"
        sqlst = sqlst & ",tb1.J201901 as tb1_J201901"
        sqlst = sqlst & ",tb1.J201902 as tb1_J201902"
        sqlst = sqlst & ",tb1.J201903 as tb1_J201903"
        sqlst = sqlst & ",tb1.J201904 as tb1_J201904"
        sqlst = sqlst & ",tb1.J201905 as tb1_J201905"
        sqlst = sqlst & ",tb1.J201906 as tb1_J201906"
        sqlst = sqlst & ",tb1.J201907 as tb1_J201907"
        sqlst = sqlst & ",tb1.J201908 as tb1_J201908"
        sqlst = sqlst & ",tb1.J201909 as tb1_J201909"
        sqlst = sqlst & ",tb1.J201910 as tb1_J201910"
        sqlst = sqlst & ",tb1.J201911 as tb1_J201911"
        sqlst = sqlst & ",tb1.J201912 as tb1_J201912"
        sqlst = sqlst & ",tb1.J201913 as tb1_J201913"
        sqlst = sqlst & ",tb1.J201914 as tb1_J201914"
        sqlst = sqlst & ",tb1.J201915 as tb1_J201915"
        ' DIV chooses the target slot, and J0010 to J0019 are the ten values copied; these are the
        ' only tb2 fields the loop reads.
        sqlst = sqlst & ",tb2.DIV as tb2_DIV"
        sqlst = sqlst & ",tb2.J0010 as tb2_J0010"
        sqlst = sqlst & ",tb2.J0011 as tb2_J0011"
        sqlst = sqlst & ",tb2.J0012 as tb2_J0012"
        sqlst = sqlst & ",tb2.J0013 as tb2_J0013"
        sqlst = sqlst & ",tb2.J0014 as tb2_J0014"
        sqlst = sqlst & ",tb2.J0015 as tb2_J0015"
        sqlst = sqlst & ",tb2.J0016 as tb2_J0016"
        sqlst = sqlst & ",tb2.J0017 as tb2_J0017"
        sqlst = sqlst & ",tb2.J0018 as tb2_J0018"
        sqlst = sqlst & ",tb2.J0019 as tb2_J0019"
        ' With the inner join, a JISYFINP2 row that has no matching JISY08KF731 row is never
        ' touched. A row with several matching tb2 rows (for example DIV 10 and DIV 14) receives
        ' one UPDATE per match, and each of those fills a different slot.
        sqlst = sqlst & " from JISYFINP2 as tb1"
        sqlst = sqlst & " inner join JISY08KF731 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Single quotes in g区分 are doubled so the value stays inside its SQL string literal. DIV
        ' outside 10 to 18 is filtered out here, which is what lets exactly one line of each
        ' nine-line If group below fire for an integer DIV.
        sqlst = sqlst & " where tb2.DIV between 10 and 18 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' gﾈﾝﾄﾞ is placed inside quotes, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inserted bare and so must render
        ' through ToString as a numeric literal. Ordering by DIV means the updates for one key run
        ' from slot 01 up to slot 09.
        sqlst = sqlst & " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The reader stays open for the whole loop while db.ExecuteSql runs each UPDATE, so
            ' the updates are issued one per joined row as the reader is being consumed.
            cls1 = db.ExecuteSql2(sqlst, -1)
            ' With no joined rows the loop is skipped and the function still returns True, since
            ' there was nothing to copy.
            If cls1.HasRows Then
                ' Each Read advances one joined row, and each pass builds and runs a fresh UPDATE
                ' string, so nothing from the previous row's statement carries over.
                Do While cls1.Read()
                    ' kisql holds the UPDATE for the current joined row only. Its pieces are
                    ' appended in a fixed order: the NENDO entry, the quoted J0010 entry, the
                    ' unquoted J0011 to J0019 entries, and finally the WHERE clause.
                    Dim kisql As String
                    kisql = "UPDATE JISYFINP2 SET "
                    ' NENDO is set to its own value, and it is also matched in the WHERE clause.
                    ' This gives the SET list a first entry, so every following assignment can
                    ' begin with a comma whatever the DIV is.
                    kisql = kisql & " NENDO =  " & "'" + cls1.Item("tb1_NENDO") + "'"
                    ' DIV 10 to 18 maps to column suffix 01 to 09, so DIV 12 writes J201003. J0010
                    ' is written as a quoted string with its single quotes doubled, so a NULL
                    ' source becomes the empty string '' rather than SQL NULL.
                    If cls1.Item("tb2_DIV") = 10 Then kisql = kisql & ",J201001 =  " & "'" + Replace(cls1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    If cls1.Item("tb2_DIV") = 11 Then kisql = kisql & ",J201002 =  " & "'" + Replace(cls1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    If cls1.Item("tb2_DIV") = 12 Then kisql = kisql & ",J201003 =  " & "'" + Replace(cls1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    If cls1.Item("tb2_DIV") = 13 Then kisql = kisql & ",J201004 =  " & "'" + Replace(cls1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    If cls1.Item("tb2_DIV") = 14 Then kisql = kisql & ",J201005 =  " & "'" + Replace(cls1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    If cls1.Item("tb2_DIV") = 15 Then kisql = kisql & ",J201006 =  " & "'" + Replace(cls1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    If cls1.Item("tb2_DIV") = 16 Then kisql = kisql & ",J201007 =  " & "'" + Replace(cls1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    If cls1.Item("tb2_DIV") = 17 Then kisql = kisql & ",J201008 =  " & "'" + Replace(cls1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    ' cls1.Item returns Object, so each comparison of DIV with an integer is
                    ' resolved at run time; for an integer DIV in range, exactly one of these nine
                    ' lines adds an entry.
                    If cls1.Item("tb2_DIV") = 18 Then kisql = kisql & ",J201009 =  " & "'" + Replace(cls1.Item("tb2_J0010").ToString, "'", "''") + "'"

                    ' nullPos marks where the unquoted assignments begin. The later NULL
                    ' substitution works only on the text after this point, so it never rewrites
                    ' characters inside the quoted J0010 value, even if that value itself contains
                    ' "=  ,".
                    Dim nullPos As Integer = kisql.Length
                    ' J0011 to J0019 are appended without quotes, so each value's ToString text
                    ' becomes a bare SQL literal: DIV 12 with J0011 = 5 yields ",J201103 =  5". A
                    ' NULL value yields ",J201103 =  " with nothing after the two spaces, and the
                    ' step before the WHERE clause turns that into NULL.
                    If cls1.Item("tb2_DIV") = 10 Then kisql = kisql & ",J201101 =  " & cls1.Item("tb2_J0011").ToString
                    If cls1.Item("tb2_DIV") = 11 Then kisql = kisql & ",J201102 =  " & cls1.Item("tb2_J0011").ToString
                    If cls1.Item("tb2_DIV") = 12 Then kisql = kisql & ",J201103 =  " & cls1.Item("tb2_J0011").ToString
                    If cls1.Item("tb2_DIV") = 13 Then kisql = kisql & ",J201104 =  " & cls1.Item("tb2_J0011").ToString
                    If cls1.Item("tb2_DIV") = 14 Then kisql = kisql & ",J201105 =  " & cls1.Item("tb2_J0011").ToString
                    If cls1.Item("tb2_DIV") = 15 Then kisql = kisql & ",J201106 =  " & cls1.Item("tb2_J0011").ToString
                    If cls1.Item("tb2_DIV") = 16 Then kisql = kisql & ",J201107 =  " & cls1.Item("tb2_J0011").ToString
                    If cls1.Item("tb2_DIV") = 17 Then kisql = kisql & ",J201108 =  " & cls1.Item("tb2_J0011").ToString
                    If cls1.Item("tb2_DIV") = 18 Then kisql = kisql & ",J201109 =  " & cls1.Item("tb2_J0011").ToString

                    ' This is the same DIV-to-suffix mapping for the J2012xx group: the column's
                    ' last two digits are DIV minus 9, and the value comes from J0012.
                    If cls1.Item("tb2_DIV") = 10 Then kisql = kisql & ",J201201 =  " & cls1.Item("tb2_J0012").ToString
                    If cls1.Item("tb2_DIV") = 11 Then kisql = kisql & ",J201202 =  " & cls1.Item("tb2_J0012").ToString
                    If cls1.Item("tb2_DIV") = 12 Then kisql = kisql & ",J201203 =  " & cls1.Item("tb2_J0012").ToString
                    If cls1.Item("tb2_DIV") = 13 Then kisql = kisql & ",J201204 =  " & cls1.Item("tb2_J0012").ToString
                    If cls1.Item("tb2_DIV") = 14 Then kisql = kisql & ",J201205 =  " & cls1.Item("tb2_J0012").ToString
                    If cls1.Item("tb2_DIV") = 15 Then kisql = kisql & ",J201206 =  " & cls1.Item("tb2_J0012").ToString
                    If cls1.Item("tb2_DIV") = 16 Then kisql = kisql & ",J201207 =  " & cls1.Item("tb2_J0012").ToString
                    If cls1.Item("tb2_DIV") = 17 Then kisql = kisql & ",J201208 =  " & cls1.Item("tb2_J0012").ToString
                    If cls1.Item("tb2_DIV") = 18 Then kisql = kisql & ",J201209 =  " & cls1.Item("tb2_J0012").ToString

                    ' Each group of nine repeats the mapping for the next source field, here J0013
                    ' into J2013xx; supporting another DIV value or field means extending every
                    ' group the same way.
                    If cls1.Item("tb2_DIV") = 10 Then kisql = kisql & ",J201301 =  " & cls1.Item("tb2_J0013").ToString
                    If cls1.Item("tb2_DIV") = 11 Then kisql = kisql & ",J201302 =  " & cls1.Item("tb2_J0013").ToString
                    If cls1.Item("tb2_DIV") = 12 Then kisql = kisql & ",J201303 =  " & cls1.Item("tb2_J0013").ToString
                    If cls1.Item("tb2_DIV") = 13 Then kisql = kisql & ",J201304 =  " & cls1.Item("tb2_J0013").ToString
                    If cls1.Item("tb2_DIV") = 14 Then kisql = kisql & ",J201305 =  " & cls1.Item("tb2_J0013").ToString
                    If cls1.Item("tb2_DIV") = 15 Then kisql = kisql & ",J201306 =  " & cls1.Item("tb2_J0013").ToString
                    If cls1.Item("tb2_DIV") = 16 Then kisql = kisql & ",J201307 =  " & cls1.Item("tb2_J0013").ToString
                    If cls1.Item("tb2_DIV") = 17 Then kisql = kisql & ",J201308 =  " & cls1.Item("tb2_J0013").ToString
                    If cls1.Item("tb2_DIV") = 18 Then kisql = kisql & ",J201309 =  " & cls1.Item("tb2_J0013").ToString

                    If cls1.Item("tb2_DIV") = 10 Then kisql = kisql & ",J201401 =  " & cls1.Item("tb2_J0014").ToString
                    If cls1.Item("tb2_DIV") = 11 Then kisql = kisql & ",J201402 =  " & cls1.Item("tb2_J0014").ToString
                    If cls1.Item("tb2_DIV") = 12 Then kisql = kisql & ",J201403 =  " & cls1.Item("tb2_J0014").ToString
                    If cls1.Item("tb2_DIV") = 13 Then kisql = kisql & ",J201404 =  " & cls1.Item("tb2_J0014").ToString
                    If cls1.Item("tb2_DIV") = 14 Then kisql = kisql & ",J201405 =  " & cls1.Item("tb2_J0014").ToString
                    If cls1.Item("tb2_DIV") = 15 Then kisql = kisql & ",J201406 =  " & cls1.Item("tb2_J0014").ToString
                    If cls1.Item("tb2_DIV") = 16 Then kisql = kisql & ",J201407 =  " & cls1.Item("tb2_J0014").ToString
                    If cls1.Item("tb2_DIV") = 17 Then kisql = kisql & ",J201408 =  " & cls1.Item("tb2_J0014").ToString
                    If cls1.Item("tb2_DIV") = 18 Then kisql = kisql & ",J201409 =  " & cls1.Item("tb2_J0014").ToString

                    ' The J0015 group works like the others; for DIV 18 it writes J201509, and a
                    ' NULL J0015 is later rendered as NULL instead of being left blank.
                    If cls1.Item("tb2_DIV") = 10 Then kisql = kisql & ",J201501 =  " & cls1.Item("tb2_J0015").ToString
                    If cls1.Item("tb2_DIV") = 11 Then kisql = kisql & ",J201502 =  " & cls1.Item("tb2_J0015").ToString
                    If cls1.Item("tb2_DIV") = 12 Then kisql = kisql & ",J201503 =  " & cls1.Item("tb2_J0015").ToString
                    If cls1.Item("tb2_DIV") = 13 Then kisql = kisql & ",J201504 =  " & cls1.Item("tb2_J0015").ToString
                    If cls1.Item("tb2_DIV") = 14 Then kisql = kisql & ",J201505 =  " & cls1.Item("tb2_J0015").ToString
                    If cls1.Item("tb2_DIV") = 15 Then kisql = kisql & ",J201506 =  " & cls1.Item("tb2_J0015").ToString
                    If cls1.Item("tb2_DIV") = 16 Then kisql = kisql & ",J201507 =  " & cls1.Item("tb2_J0015").ToString
                    If cls1.Item("tb2_DIV") = 17 Then kisql = kisql & ",J201508 =  " & cls1.Item("tb2_J0015").ToString
                    If cls1.Item("tb2_DIV") = 18 Then kisql = kisql & ",J201509 =  " & cls1.Item("tb2_J0015").ToString

                    If cls1.Item("tb2_DIV") = 10 Then kisql = kisql & ",J201601 =  " & cls1.Item("tb2_J0016").ToString
                    If cls1.Item("tb2_DIV") = 11 Then kisql = kisql & ",J201602 =  " & cls1.Item("tb2_J0016").ToString
                    If cls1.Item("tb2_DIV") = 12 Then kisql = kisql & ",J201603 =  " & cls1.Item("tb2_J0016").ToString
                    If cls1.Item("tb2_DIV") = 13 Then kisql = kisql & ",J201604 =  " & cls1.Item("tb2_J0016").ToString
                    If cls1.Item("tb2_DIV") = 14 Then kisql = kisql & ",J201605 =  " & cls1.Item("tb2_J0016").ToString
                    If cls1.Item("tb2_DIV") = 15 Then kisql = kisql & ",J201606 =  " & cls1.Item("tb2_J0016").ToString
                    If cls1.Item("tb2_DIV") = 16 Then kisql = kisql & ",J201607 =  " & cls1.Item("tb2_J0016").ToString
                    If cls1.Item("tb2_DIV") = 17 Then kisql = kisql & ",J201608 =  " & cls1.Item("tb2_J0016").ToString
                    If cls1.Item("tb2_DIV") = 18 Then kisql = kisql & ",J201609 =  " & cls1.Item("tb2_J0016").ToString

                    If cls1.Item("tb2_DIV") = 10 Then kisql = kisql & ",J201701 =  " & cls1.Item("tb2_J0017").ToString
                    If cls1.Item("tb2_DIV") = 11 Then kisql = kisql & ",J201702 =  " & cls1.Item("tb2_J0017").ToString
                    If cls1.Item("tb2_DIV") = 12 Then kisql = kisql & ",J201703 =  " & cls1.Item("tb2_J0017").ToString
                    If cls1.Item("tb2_DIV") = 13 Then kisql = kisql & ",J201704 =  " & cls1.Item("tb2_J0017").ToString
                    If cls1.Item("tb2_DIV") = 14 Then kisql = kisql & ",J201705 =  " & cls1.Item("tb2_J0017").ToString
                    If cls1.Item("tb2_DIV") = 15 Then kisql = kisql & ",J201706 =  " & cls1.Item("tb2_J0017").ToString
                    If cls1.Item("tb2_DIV") = 16 Then kisql = kisql & ",J201707 =  " & cls1.Item("tb2_J0017").ToString
                    If cls1.Item("tb2_DIV") = 17 Then kisql = kisql & ",J201708 =  " & cls1.Item("tb2_J0017").ToString
                    If cls1.Item("tb2_DIV") = 18 Then kisql = kisql & ",J201709 =  " & cls1.Item("tb2_J0017").ToString

                    ' For DIV 10 this writes J201801 from J0018; any other in-range DIV skips this
                    ' line and lands on its own suffix.
                    If cls1.Item("tb2_DIV") = 10 Then kisql = kisql & ",J201801 =  " & cls1.Item("tb2_J0018").ToString
                    If cls1.Item("tb2_DIV") = 11 Then kisql = kisql & ",J201802 =  " & cls1.Item("tb2_J0018").ToString
                    If cls1.Item("tb2_DIV") = 12 Then kisql = kisql & ",J201803 =  " & cls1.Item("tb2_J0018").ToString
                    If cls1.Item("tb2_DIV") = 13 Then kisql = kisql & ",J201804 =  " & cls1.Item("tb2_J0018").ToString
                    If cls1.Item("tb2_DIV") = 14 Then kisql = kisql & ",J201805 =  " & cls1.Item("tb2_J0018").ToString
                    If cls1.Item("tb2_DIV") = 15 Then kisql = kisql & ",J201806 =  " & cls1.Item("tb2_J0018").ToString
                    If cls1.Item("tb2_DIV") = 16 Then kisql = kisql & ",J201807 =  " & cls1.Item("tb2_J0018").ToString
                    If cls1.Item("tb2_DIV") = 17 Then kisql = kisql & ",J201808 =  " & cls1.Item("tb2_J0018").ToString
                    If cls1.Item("tb2_DIV") = 18 Then kisql = kisql & ",J201809 =  " & cls1.Item("tb2_J0018").ToString

                    ' The J0019 entry is appended last and has no comma after it. The NULL step
                    ' therefore appends a comma before matching, so this entry is also caught by
                    ' the "=  ," pattern, and TrimEnd then removes that comma again. For example,
                    ' DIV 12 with J0019 NULL ends as ",J201903 =  ", becomes ",J201903 =  NULL,"
                    ' and is trimmed to ",J201903 =  NULL".
                    If cls1.Item("tb2_DIV") = 10 Then kisql = kisql & ",J201901 =  " & cls1.Item("tb2_J0019").ToString
                    If cls1.Item("tb2_DIV") = 11 Then kisql = kisql & ",J201902 =  " & cls1.Item("tb2_J0019").ToString
                    If cls1.Item("tb2_DIV") = 12 Then kisql = kisql & ",J201903 =  " & cls1.Item("tb2_J0019").ToString
                    If cls1.Item("tb2_DIV") = 13 Then kisql = kisql & ",J201904 =  " & cls1.Item("tb2_J0019").ToString
                    If cls1.Item("tb2_DIV") = 14 Then kisql = kisql & ",J201905 =  " & cls1.Item("tb2_J0019").ToString
                    If cls1.Item("tb2_DIV") = 15 Then kisql = kisql & ",J201906 =  " & cls1.Item("tb2_J0019").ToString
                    If cls1.Item("tb2_DIV") = 16 Then kisql = kisql & ",J201907 =  " & cls1.Item("tb2_J0019").ToString
                    If cls1.Item("tb2_DIV") = 17 Then kisql = kisql & ",J201908 =  " & cls1.Item("tb2_J0019").ToString
                    If cls1.Item("tb2_DIV") = 18 Then kisql = kisql & ",J201909 =  " & cls1.Item("tb2_J0019").ToString

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    kisql = kisql.Substring(0, nullPos) & (kisql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the tb1 key values of the current joined row. It
                    ' quotes NENDO but leaves TCD and HCD bare, so those two must render as
                    ' numeric literals; because of this clause, the earlier assignment to NENDO
                    ' leaves the key unchanged.
                    kisql = kisql & " where NENDO = '" & cls1.Item("tb1_NENDO") & "'" & " and TCD = " & cls1.Item("tb1_TCD") & " and HCD = " & cls1.Item("tb1_HCD") & ";"

                    ' Each UPDATE is executed as soon as it is built, so updates for earlier rows
                    ' have already been issued when a later row fails and the function throws.
                    db.ExecuteSql(kisql, -1)
                Loop
            End If

            ' Reached only after every joined row has been read and its UPDATE executed.
            J070311FS6 = True

        Catch ex As Exception
            ' The caught exception is kept as the InnerException and the message is prefixed with
            ' the function name, so a caller's log shows which routine failed; this path never
            ' returns False to the caller.
            Throw New System.Exception("J070311FS6 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure so the reader is released; cls1 is Nothing only
            ' when ExecuteSql2 threw before returning.
            If cls1 IsNot Nothing Then cls1.Dispose()
        End Try

    End Function


End Class

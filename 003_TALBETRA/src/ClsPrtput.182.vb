' Copies per-division values from JISY08KF721 into slot columns of the matching JISYFINP2 rows,
' for one KBN value and the NENDO and TCD held in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One join query reads
' every JISY08KF721 row with DIV 10 to 18 together with its JISYFINP2 partner on NENDO, TCD and
' HCD. For each joined row an UPDATE string is built that writes the ten source values J0010 to
' J0019 into J2010nn to J2019nn, where nn is DIV minus 9. Each UPDATE goes through db while the
' reader is still open. The reader is disposed in Finally, and failures are rethrown with the
' method name in front.
Imports System.Data.Odbc

Partial Public Class ClsPrtput
    ''' <summary>
    ''' g区分 is compared with tb2.KBN. The result is True once every joined row has been processed,
    ''' including when there are none. Any exception is wrapped and rethrown, so a caller gets
    ''' either True or an exception.
    ''' </summary>
    Public Function J070221FS6(ByVal g区分 As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader.
        Dim rd As OdbcDataReader = Nothing
        ' Becomes True only after the whole read loop has finished.
        Dim rtn As Boolean = False

        ' Every column gets a tb1_ or tb2_ alias because both tables have NENDO, TCD and HCD. The
        ' loop reads values by these alias names, so renaming an alias means changing the matching
        ' rd(...) lookups as well.
        Dim sql As String = "select "
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"

        ' Ten groups of fifteen columns follow, J2010nn through J2019nn with nn from 01 to 15. The
        ' update below writes only nn 01 to 09, because DIV 10 to 18 gives nine slots.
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


        ' DIV chooses the slot. J0010 to J0019 are the values, and each goes to the tb1 group with
        ' the same last two digits: J0010 to J2010nn, J0011 to J2011nn, up to J0019 to J2019nn.
        sql &= ",tb2.DIV as tb2_DIV"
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

        ' JISYFINP2 is the table that the per-row UPDATE writes back into.
        sql &= " from JISYFINP2 as tb1"
        ' With an inner join, a JISY08KF721 row that has no JISYFINP2 row for the same NENDO, TCD
        ' and HCD produces no update, and JISYFINP2 rows without a partner are left untouched.
        sql &= " inner join JISY08KF721 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The inclusive range 10 to 18 is exactly the set of DIV values the update maps to
        ' columns. g区分 is embedded as a quoted literal with any single quote doubled, so a value
        ' such as a'b becomes 'a''b'.
        sql &= " where tb2.DIV between 10 and 18 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' NENDO is converted with CStr, quoted and quote-escaped. TCD is embedded unquoted through
        ' ToString, so it must render as a literal the database accepts in a comparison with TCD.
        sql &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows come grouped by DIV rather than by key. Each row's UPDATE writes only its own DIV's
        ' slot, so rows for different DIV values never overwrite each other's columns.
        sql &= " order by tb2.DIV;"

        Try


            ' The reader comes from the shared db object. The query text is passed with -1 as
            ' given.
            rd = db.ExecuteSql2(sql, -1)

            ' With no matching rows the loop is skipped and the method still returns True.
            If rd.HasRows Then

                'レコードを取得する
                Do While rd.Read

                    ' Starting the SET list with NENDO assigned to its own value gives a fixed
                    ' first assignment. Every slot assignment below can then begin with a comma,
                    ' and the row's key stays the same.
                    Dim upd As String = "UPDATE JISYFINP2 SET "

                    'キー
                    upd += " NENDO =  " & "'" + Replace(rd("tb1_NENDO").ToString, "'", "''") + "'"

                    ' The DIV-to-suffix rule is suffix = DIV − 9. For example, DIV 13 selects
                    ' J201004. Only one of the nine tests can match a row. A DIV equal to none of
                    ' them leaves only the NENDO self-assignment. J0010 is the only value written
                    ' as a quoted, quote-escaped string.
                    If rd("tb2_DIV") = 10 Then upd += ",J201001 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    If rd("tb2_DIV") = 11 Then upd += ",J201002 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    If rd("tb2_DIV") = 12 Then upd += ",J201003 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    If rd("tb2_DIV") = 13 Then upd += ",J201004 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    If rd("tb2_DIV") = 14 Then upd += ",J201005 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    If rd("tb2_DIV") = 15 Then upd += ",J201006 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    If rd("tb2_DIV") = 16 Then upd += ",J201007 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    If rd("tb2_DIV") = 17 Then upd += ",J201008 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    If rd("tb2_DIV") = 18 Then upd += ",J201009 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"

                    ' nullPos marks where the unquoted numeric assignments begin. The NULL rewrite
                    ' after these blocks therefore edits only the text from here on, and a NULL
                    ' J0010 ends up as '' rather than NULL. Example: DIV 12 with J0011 NULL and
                    ' J0012 = 5 gives the tail ",J201103 =  ,J201203 =  5". Appending "," and
                    ' replacing "=  ," gives ",J201103 =  NULL,J201203 =  5,". TrimEnd then drops
                    ' the added comma. That appended comma also lets a NULL last assignment
                    ' (J2019nn) match.
                    Dim nullPos As Integer = upd.Length
                    ' J0011 to J0019 are concatenated unquoted, straight from ToString. A DBNull
                    ' renders as an empty string and leaves "=  " with nothing after it, which the
                    ' rewrite then turns into NULL.
                    If rd("tb2_DIV") = 10 Then upd = upd & ",J201101 =  " & rd("tb2_J0011").ToString
                    If rd("tb2_DIV") = 11 Then upd = upd & ",J201102 =  " & rd("tb2_J0011").ToString
                    If rd("tb2_DIV") = 12 Then upd = upd & ",J201103 =  " & rd("tb2_J0011").ToString
                    If rd("tb2_DIV") = 13 Then upd = upd & ",J201104 =  " & rd("tb2_J0011").ToString
                    If rd("tb2_DIV") = 14 Then upd = upd & ",J201105 =  " & rd("tb2_J0011").ToString
                    If rd("tb2_DIV") = 15 Then upd = upd & ",J201106 =  " & rd("tb2_J0011").ToString
                    If rd("tb2_DIV") = 16 Then upd = upd & ",J201107 =  " & rd("tb2_J0011").ToString
                    If rd("tb2_DIV") = 17 Then upd = upd & ",J201108 =  " & rd("tb2_J0011").ToString
                    If rd("tb2_DIV") = 18 Then upd = upd & ",J201109 =  " & rd("tb2_J0011").ToString

                    ' Same DIV-to-suffix rule, for J0012 into J2012nn.
                    If rd("tb2_DIV") = 10 Then upd = upd & ",J201201 =  " & rd("tb2_J0012").ToString
                    If rd("tb2_DIV") = 11 Then upd = upd & ",J201202 =  " & rd("tb2_J0012").ToString
                    If rd("tb2_DIV") = 12 Then upd = upd & ",J201203 =  " & rd("tb2_J0012").ToString
                    If rd("tb2_DIV") = 13 Then upd = upd & ",J201204 =  " & rd("tb2_J0012").ToString
                    If rd("tb2_DIV") = 14 Then upd = upd & ",J201205 =  " & rd("tb2_J0012").ToString
                    If rd("tb2_DIV") = 15 Then upd = upd & ",J201206 =  " & rd("tb2_J0012").ToString
                    If rd("tb2_DIV") = 16 Then upd = upd & ",J201207 =  " & rd("tb2_J0012").ToString
                    If rd("tb2_DIV") = 17 Then upd = upd & ",J201208 =  " & rd("tb2_J0012").ToString
                    If rd("tb2_DIV") = 18 Then upd = upd & ",J201209 =  " & rd("tb2_J0012").ToString

                    ' Same rule, for J0013 into J2013nn.
                    If rd("tb2_DIV") = 10 Then upd = upd & ",J201301 =  " & rd("tb2_J0013").ToString
                    If rd("tb2_DIV") = 11 Then upd = upd & ",J201302 =  " & rd("tb2_J0013").ToString
                    If rd("tb2_DIV") = 12 Then upd = upd & ",J201303 =  " & rd("tb2_J0013").ToString
                    If rd("tb2_DIV") = 13 Then upd = upd & ",J201304 =  " & rd("tb2_J0013").ToString
                    If rd("tb2_DIV") = 14 Then upd = upd & ",J201305 =  " & rd("tb2_J0013").ToString
                    If rd("tb2_DIV") = 15 Then upd = upd & ",J201306 =  " & rd("tb2_J0013").ToString
                    If rd("tb2_DIV") = 16 Then upd = upd & ",J201307 =  " & rd("tb2_J0013").ToString
                    If rd("tb2_DIV") = 17 Then upd = upd & ",J201308 =  " & rd("tb2_J0013").ToString
                    If rd("tb2_DIV") = 18 Then upd = upd & ",J201309 =  " & rd("tb2_J0013").ToString

                    ' Same rule, for J0014 into J2014nn.
                    If rd("tb2_DIV") = 10 Then upd = upd & ",J201401 =  " & rd("tb2_J0014").ToString
                    If rd("tb2_DIV") = 11 Then upd = upd & ",J201402 =  " & rd("tb2_J0014").ToString
                    If rd("tb2_DIV") = 12 Then upd = upd & ",J201403 =  " & rd("tb2_J0014").ToString
                    If rd("tb2_DIV") = 13 Then upd = upd & ",J201404 =  " & rd("tb2_J0014").ToString
                    If rd("tb2_DIV") = 14 Then upd = upd & ",J201405 =  " & rd("tb2_J0014").ToString
                    If rd("tb2_DIV") = 15 Then upd = upd & ",J201406 =  " & rd("tb2_J0014").ToString
                    If rd("tb2_DIV") = 16 Then upd = upd & ",J201407 =  " & rd("tb2_J0014").ToString
                    If rd("tb2_DIV") = 17 Then upd = upd & ",J201408 =  " & rd("tb2_J0014").ToString
                    If rd("tb2_DIV") = 18 Then upd = upd & ",J201409 =  " & rd("tb2_J0014").ToString

                    ' Same rule, for J0015 into J2015nn.
                    If rd("tb2_DIV") = 10 Then upd = upd & ",J201501 =  " & rd("tb2_J0015").ToString
                    If rd("tb2_DIV") = 11 Then upd = upd & ",J201502 =  " & rd("tb2_J0015").ToString
                    If rd("tb2_DIV") = 12 Then upd = upd & ",J201503 =  " & rd("tb2_J0015").ToString
                    If rd("tb2_DIV") = 13 Then upd = upd & ",J201504 =  " & rd("tb2_J0015").ToString
                    If rd("tb2_DIV") = 14 Then upd = upd & ",J201505 =  " & rd("tb2_J0015").ToString
                    If rd("tb2_DIV") = 15 Then upd = upd & ",J201506 =  " & rd("tb2_J0015").ToString
                    If rd("tb2_DIV") = 16 Then upd = upd & ",J201507 =  " & rd("tb2_J0015").ToString
                    If rd("tb2_DIV") = 17 Then upd = upd & ",J201508 =  " & rd("tb2_J0015").ToString
                    If rd("tb2_DIV") = 18 Then upd = upd & ",J201509 =  " & rd("tb2_J0015").ToString

                    ' Same rule, for J0016 into J2016nn.
                    If rd("tb2_DIV") = 10 Then upd = upd & ",J201601 =  " & rd("tb2_J0016").ToString
                    If rd("tb2_DIV") = 11 Then upd = upd & ",J201602 =  " & rd("tb2_J0016").ToString
                    If rd("tb2_DIV") = 12 Then upd = upd & ",J201603 =  " & rd("tb2_J0016").ToString
                    If rd("tb2_DIV") = 13 Then upd = upd & ",J201604 =  " & rd("tb2_J0016").ToString
                    If rd("tb2_DIV") = 14 Then upd = upd & ",J201605 =  " & rd("tb2_J0016").ToString
                    If rd("tb2_DIV") = 15 Then upd = upd & ",J201606 =  " & rd("tb2_J0016").ToString
                    If rd("tb2_DIV") = 16 Then upd = upd & ",J201607 =  " & rd("tb2_J0016").ToString
                    If rd("tb2_DIV") = 17 Then upd = upd & ",J201608 =  " & rd("tb2_J0016").ToString
                    If rd("tb2_DIV") = 18 Then upd = upd & ",J201609 =  " & rd("tb2_J0016").ToString

                    ' Same rule, for J0017 into J2017nn.
                    If rd("tb2_DIV") = 10 Then upd = upd & ",J201701 =  " & rd("tb2_J0017").ToString
                    If rd("tb2_DIV") = 11 Then upd = upd & ",J201702 =  " & rd("tb2_J0017").ToString
                    If rd("tb2_DIV") = 12 Then upd = upd & ",J201703 =  " & rd("tb2_J0017").ToString
                    If rd("tb2_DIV") = 13 Then upd = upd & ",J201704 =  " & rd("tb2_J0017").ToString
                    If rd("tb2_DIV") = 14 Then upd = upd & ",J201705 =  " & rd("tb2_J0017").ToString
                    If rd("tb2_DIV") = 15 Then upd = upd & ",J201706 =  " & rd("tb2_J0017").ToString
                    If rd("tb2_DIV") = 16 Then upd = upd & ",J201707 =  " & rd("tb2_J0017").ToString
                    If rd("tb2_DIV") = 17 Then upd = upd & ",J201708 =  " & rd("tb2_J0017").ToString
                    If rd("tb2_DIV") = 18 Then upd = upd & ",J201709 =  " & rd("tb2_J0017").ToString

                    ' Same rule, for J0018 into J2018nn.
                    If rd("tb2_DIV") = 10 Then upd = upd & ",J201801 =  " & rd("tb2_J0018").ToString
                    If rd("tb2_DIV") = 11 Then upd = upd & ",J201802 =  " & rd("tb2_J0018").ToString
                    If rd("tb2_DIV") = 12 Then upd = upd & ",J201803 =  " & rd("tb2_J0018").ToString
                    If rd("tb2_DIV") = 13 Then upd = upd & ",J201804 =  " & rd("tb2_J0018").ToString
                    If rd("tb2_DIV") = 14 Then upd = upd & ",J201805 =  " & rd("tb2_J0018").ToString
                    If rd("tb2_DIV") = 15 Then upd = upd & ",J201806 =  " & rd("tb2_J0018").ToString
                    If rd("tb2_DIV") = 16 Then upd = upd & ",J201807 =  " & rd("tb2_J0018").ToString
                    If rd("tb2_DIV") = 17 Then upd = upd & ",J201808 =  " & rd("tb2_J0018").ToString
                    If rd("tb2_DIV") = 18 Then upd = upd & ",J201809 =  " & rd("tb2_J0018").ToString

                    ' Last block, J0019 into J2019nn. It is the final assignment in the string,
                    ' which is why the rewrite appends a comma before matching "=  ,".
                    If rd("tb2_DIV") = 10 Then upd = upd & ",J201901 =  " & rd("tb2_J0019").ToString
                    If rd("tb2_DIV") = 11 Then upd = upd & ",J201902 =  " & rd("tb2_J0019").ToString
                    If rd("tb2_DIV") = 12 Then upd = upd & ",J201903 =  " & rd("tb2_J0019").ToString
                    If rd("tb2_DIV") = 13 Then upd = upd & ",J201904 =  " & rd("tb2_J0019").ToString
                    If rd("tb2_DIV") = 14 Then upd = upd & ",J201905 =  " & rd("tb2_J0019").ToString
                    If rd("tb2_DIV") = 15 Then upd = upd & ",J201906 =  " & rd("tb2_J0019").ToString
                    If rd("tb2_DIV") = 16 Then upd = upd & ",J201907 =  " & rd("tb2_J0019").ToString
                    If rd("tb2_DIV") = 17 Then upd = upd & ",J201908 =  " & rd("tb2_J0019").ToString
                    If rd("tb2_DIV") = 18 Then upd = upd & ",J201909 =  " & rd("tb2_J0019").ToString

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    upd = upd.Substring(0, nullPos) & (upd.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the tb1 key from the joined row. NENDO is quoted and
                    ' escaped, while TCD and HCD are concatenated unquoted, as in the SELECT.
                    ' Every JISYFINP2 row with that NENDO, TCD and HCD receives this row's slot
                    ' values.
                    upd += " where NENDO = '" & Replace(rd("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & rd("tb1_TCD") & " and HCD = " & rd("tb1_HCD") & ";"

                    ' Each UPDATE runs as soon as it is built, inside the read loop and while rd
                    ' is still open on the same db object.
                    db.ExecuteSql(upd, -1)

                Loop

            End If

            ' Reached only after every joined row has been read and its UPDATE has run without an
            ' exception.
            rtn = True


        Catch ex As Exception

            ' The method name goes in front of the message and the original exception is kept as
            ' the inner exception. Because of this rethrow, rtn is never returned as False.
            Throw New Exception("J070221FS6 " & ex.Message, ex)

        Finally
            ' rd is still Nothing when ExecuteSql2 throws before returning, so it is disposed only
            ' if it was assigned.
            If rd IsNot Nothing Then rd.Dispose()

        End Try

        ' Always True on this path, because every failure leaves through the rethrow above.
        Return rtn

    End Function

End Class

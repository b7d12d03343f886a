' Copies values from JISY08F21B rows into the matching JISYFINP3 rows for one NENDO and TCD, and
' the DIV of each source row decides which JISYFINP3 columns receive them. J07026FS7 builds a
' SELECT that joins the two tables on NENDO, TCD and HCD and reads the joined rows in DIV order.
' For each row it builds and runs one UPDATE, keyed back to the JISYFINP3 row that produced it.
' ToSqlLiteralJ07026FS7 turns values into quoted SQL text for the filter, the NENDO key and the
' J0010 value. The filter reads gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which are set outside this method and
' must hold the wanted NENDO and TCD before the call.
Imports System.Data.Odbc
Imports TALBETRA.CmDef
Partial Public Class ClsPrtput

#Region "J番号印刷 J07026FS7"
    ''' <summary>
    ''' 事業マスター更新（市町人口情報） J07026FS7
    ''' </summary>
    Public Function J07026FS7() As Boolean
        ' Returns True once every joined row has been read and its UPDATE executed. Any failure is
        ' rethrown instead, so a caller never receives False from this method. dt is declared
        ' outside the Try so the Finally block can dispose it whether or not the query succeeded.
        Dim dt As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim script As String = ""

        ' Every selected column gets a tb1_ or tb2_ alias, so the two tables' columns cannot
        ' collide in the reader. The loop below looks each value up by these alias names, so
        ' renaming an alias here means changing every matching dt("...") lookup.
        script = "select "
        script &= " tb1.NENDO as tb1_NENDO"
        script &= ",tb1.TCD as tb1_TCD"
        script &= ",tb1.HCD as tb1_HCD"
        script &= ",tb1.J301001 as tb1_J301001"
        script &= ",tb1.J301002 as tb1_J301002"
        script &= ",tb1.J301003 as tb1_J301003"
        script &= ",tb1.J301004 as tb1_J301004"
        script &= ",tb1.J301005 as tb1_J301005"
        script &= ",tb1.J301006 as tb1_J301006"
        script &= ",tb1.J301007 as tb1_J301007"
        script &= ",tb1.J301008 as tb1_J301008"
        script &= ",tb1.J301009 as tb1_J301009"
        script &= ",tb1.J301010 as tb1_J301010"
        script &= ",tb1.J301011 as tb1_J301011"
        script &= ",tb1.J301012 as tb1_J301012"
        script &= ",tb1.J301013 as tb1_J301013"
        script &= ",tb1.J301014 as tb1_J301014"
        script &= ",tb1.J301015 as tb1_J301015"
        script &= ",tb1.J301101 as tb1_J301101"
        script &= ",tb1.J301102 as tb1_J301102"
        script &= ",tb1.J301103 as tb1_J301103"
        script &= ",tb1.J301104 as tb1_J301104"
        script &= ",tb1.J301105 as tb1_J301105"
        script &= ",tb1.J301106 as tb1_J301106"
        script &= ",tb1.J301107 as tb1_J301107"
        script &= ",tb1.J301108 as tb1_J301108"
        script &= ",tb1.J301109 as tb1_J301109"
        script &= ",tb1.J301110 as tb1_J301110"
        script &= ",tb1.J301111 as tb1_J301111"
        script &= ",tb1.J301112 as tb1_J301112"
        script &= ",tb1.J301113 as tb1_J301113"
        script &= ",tb1.J301114 as tb1_J301114"
        script &= ",tb1.J301115 as tb1_J301115"
        script &= ",tb1.J301201 as tb1_J301201"
        script &= ",tb1.J301202 as tb1_J301202"
        script &= ",tb1.J301203 as tb1_J301203"
        script &= ",tb1.J301204 as tb1_J301204"
        script &= ",tb1.J301205 as tb1_J301205"
        script &= ",tb1.J301206 as tb1_J301206"
        script &= ",tb1.J301207 as tb1_J301207"
        script &= ",tb1.J301208 as tb1_J301208"
        script &= ",tb1.J301209 as tb1_J301209"
        script &= ",tb1.J301210 as tb1_J301210"
        script &= ",tb1.J301211 as tb1_J301211"
        script &= ",tb1.J301212 as tb1_J301212"
        script &= ",tb1.J301213 as tb1_J301213"
        script &= ",tb1.J301214 as tb1_J301214"
        script &= ",tb1.J301215 as tb1_J301215"
        script &= ",tb1.J301301 as tb1_J301301"
        script &= ",tb1.J301302 as tb1_J301302"
        script &= ",tb1.J301303 as tb1_J301303"
        script &= ",tb1.J301304 as tb1_J301304"
        script &= ",tb1.J301305 as tb1_J301305"
        script &= ",tb1.J301306 as tb1_J301306"
        script &= ",tb1.J301307 as tb1_J301307"
        script &= ",tb1.J301308 as tb1_J301308"
        script &= ",tb1.J301309 as tb1_J301309"
        script &= ",tb1.J301310 as tb1_J301310"
        script &= ",tb1.J301311 as tb1_J301311"
        script &= ",tb1.J301312 as tb1_J301312"
        script &= ",tb1.J301313 as tb1_J301313"
        script &= ",tb1.J301314 as tb1_J301314"
        script &= ",tb1.J301315 as tb1_J301315"
        script &= ",tb1.J301401 as tb1_J301401"
        script &= ",tb1.J301402 as tb1_J301402"
        script &= ",tb1.J301403 as tb1_J301403"
        script &= ",tb1.J301404 as tb1_J301404"
        script &= ",tb1.J301405 as tb1_J301405"
        script &= ",tb1.J301406 as tb1_J301406"
        script &= ",tb1.J301407 as tb1_J301407"
        script &= ",tb1.J301408 as tb1_J301408"
        script &= ",tb1.J301409 as tb1_J301409"
        script &= ",tb1.J301410 as tb1_J301410"
        script &= ",tb1.J301411 as tb1_J301411"
        script &= ",tb1.J301412 as tb1_J301412"
        script &= ",tb1.J301413 as tb1_J301413"
        script &= ",tb1.J301414 as tb1_J301414"
        script &= ",tb1.J301415 as tb1_J301415"
        script &= ",tb1.J301501 as tb1_J301501"
        script &= ",tb1.J301502 as tb1_J301502"
        script &= ",tb1.J301503 as tb1_J301503"
        script &= ",tb1.J301504 as tb1_J301504"
        script &= ",tb1.J301505 as tb1_J301505"
        script &= ",tb1.J301506 as tb1_J301506"
        script &= ",tb1.J301507 as tb1_J301507"
        script &= ",tb1.J301508 as tb1_J301508"
        script &= ",tb1.J301509 as tb1_J301509"
        script &= ",tb1.J301510 as tb1_J301510"
        script &= ",tb1.J301511 as tb1_J301511"
        script &= ",tb1.J301512 as tb1_J301512"
        script &= ",tb1.J301513 as tb1_J301513"
        script &= ",tb1.J301514 as tb1_J301514"
        script &= ",tb1.J301515 as tb1_J301515"
        script &= ",tb1.J301701 as tb1_J301701"
        script &= ",tb1.J301702 as tb1_J301702"
        script &= ",tb1.J301703 as tb1_J301703"
        script &= ",tb1.J301704 as tb1_J301704"
        script &= ",tb1.J301705 as tb1_J301705"
        script &= ",tb1.J301706 as tb1_J301706"
        script &= ",tb1.J301707 as tb1_J301707"
        script &= ",tb1.J301708 as tb1_J301708"
        script &= ",tb1.J301709 as tb1_J301709"
        script &= ",tb1.J301710 as tb1_J301710"
        script &= ",tb1.J301711 as tb1_J301711"
        script &= ",tb1.J301712 as tb1_J301712"
        script &= ",tb1.J301713 as tb1_J301713"
        script &= ",tb1.J301714 as tb1_J301714"
        script &= ",tb1.J301715 as tb1_J301715"
        script &= ",tb1.J301801 as tb1_J301801"
        script &= ",tb1.J301802 as tb1_J301802"
        script &= ",tb1.J301803 as tb1_J301803"
        script &= ",tb1.J301804 as tb1_J301804"
        script &= ",tb1.J301805 as tb1_J301805"
        script &= ",tb1.J301806 as tb1_J301806"
        script &= ",tb1.J301807 as tb1_J301807"
        script &= ",tb1.J301808 as tb1_J301808"
        script &= ",tb1.J301809 as tb1_J301809"
        script &= ",tb1.J301810 as tb1_J301810"
        script &= ",tb1.J301811 as tb1_J301811"
        script &= ",tb1.J301812 as tb1_J301812"
        script &= ",tb1.J301813 as tb1_J301813"
        script &= ",tb1.J301814 as tb1_J301814"
        script &= ",tb1.J301815 as tb1_J301815"
        script &= ",tb1.J301901 as tb1_J301901"
        script &= ",tb1.J301902 as tb1_J301902"
        script &= ",tb1.J301903 as tb1_J301903"
        script &= ",tb1.J301904 as tb1_J301904"
        script &= ",tb1.J301905 as tb1_J301905"
        script &= ",tb1.J301906 as tb1_J301906"
        script &= ",tb1.J301907 as tb1_J301907"
        script &= ",tb1.J301908 as tb1_J301908"
        script &= ",tb1.J301909 as tb1_J301909"
        script &= ",tb1.J301910 as tb1_J301910"
        script &= ",tb1.J301911 as tb1_J301911"
        script &= ",tb1.J301912 as tb1_J301912"
        script &= ",tb1.J301913 as tb1_J301913"
        script &= ",tb1.J301914 as tb1_J301914"
        script &= ",tb1.J301915 as tb1_J301915"
        ' Each joined row is routed by DIV. The tb2 columns J0010 to J0019 listed here are the
        ' source values copied into JISYFINP3.
        script &= ",tb2.DIV as tb2_DIV"
        script &= ",tb2.J0010 as tb2_J0010"
        script &= ",tb2.J0011 as tb2_J0011"
        script &= ",tb2.J0012 as tb2_J0012"
        script &= ",tb2.J0013 as tb2_J0013"
        script &= ",tb2.J0014 as tb2_J0014"
        script &= ",tb2.J0015 as tb2_J0015"
        script &= ",tb2.J0017 as tb2_J0017"
        script &= ",tb2.J0018 as tb2_J0018"
        script &= ",tb2.J0019 as tb2_J0019"

        ' The inner join keeps only JISYFINP3 rows that have at least one JISY08F21B row with the
        ' same NENDO, TCD and HCD. JISYFINP3 rows without such a match are never updated by this
        ' method.
        script &= " from JISYFINP3 as tb1"
        script &= " inner join JISY08F21B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Only DIV values 19 to 27 are fetched, matching the nine If branches in each group below.
        ' DIV 19 maps to column suffix 01 and DIV 27 to 09, so the suffix is DIV minus 18.
        script &= " where tb2.DIV between 19 and 27"
        ' gﾈﾝﾄﾞ is passed through ToSqlLiteralJ07026FS7 and compared as quoted text.
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is concatenated as bare text, so it must render as a value the database
        ' accepts unquoted. Ordering by DIV means a given tb1 row receives its updates from DIV 19
        ' upward.
        script &= " and tb1.NENDO = " & ToSqlLiteralJ07026FS7(gﾈﾝﾄﾞ) & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            dt = db.ExecuteSql2(script, -1)
            ' With no matching rows the loop is skipped and the method still returns True, so an
            ' empty result is not an error.
            If dt.HasRows Then
                ' Each Read advances to the next joined row, and every dt("...") lookup in the
                ' loop body reads that current row.
                While dt.Read
                    Dim s As String
                    ' One UPDATE is built per joined row. It always opens by setting NENDO to its
                    ' own current value, which changes nothing but gives the SET list a first
                    ' item, so every later assignment can start with a comma.
                    s = "UPDATE JISYFINP3 SET "
                    ' Example: a row with tb1_NENDO 7 starts the statement as UPDATE JISYFINP3 SET
                    ' NENDO =  '7'.
                    s += " NENDO =  " & ToSqlLiteralJ07026FS7(dt("tb1_NENDO"))
                    ' The comparison of an Object with an Integer is late-bound, so DIV is
                    ' converted at each test. For an integral DIV from 19 to 27, exactly one
                    ' branch in this group matches and adds one J0010 assignment; for example, DIV
                    ' 23 sets J301005.
                    If dt("tb2_DIV") = 19 Then
                        ' J0010 is the only source value that is quoted. A DBNull here becomes the
                        ' empty literal '' rather than NULL, because this text lies before nullPos
                        ' and is outside the later NULL substitution.
                        s += ",J301001 =  " & ToSqlLiteralJ07026FS7(dt("tb2_J0010"))
                    End If
                    If dt("tb2_DIV") = 20 Then
                        s += ",J301002 =  " & ToSqlLiteralJ07026FS7(dt("tb2_J0010"))
                    End If
                    If dt("tb2_DIV") = 21 Then
                        s += ",J301003 =  " & ToSqlLiteralJ07026FS7(dt("tb2_J0010"))
                    End If
                    If dt("tb2_DIV") = 22 Then
                        s += ",J301004 =  " & ToSqlLiteralJ07026FS7(dt("tb2_J0010"))
                    End If
                    If dt("tb2_DIV") = 23 Then
                        s += ",J301005 =  " & ToSqlLiteralJ07026FS7(dt("tb2_J0010"))
                    End If
                    If dt("tb2_DIV") = 24 Then
                        s += ",J301006 =  " & ToSqlLiteralJ07026FS7(dt("tb2_J0010"))
                    End If
                    If dt("tb2_DIV") = 25 Then
                        s += ",J301007 =  " & ToSqlLiteralJ07026FS7(dt("tb2_J0010"))
                    End If
                    If dt("tb2_DIV") = 26 Then
                        s += ",J301008 =  " & ToSqlLiteralJ07026FS7(dt("tb2_J0010"))
                    End If
                    If dt("tb2_DIV") = 27 Then
                        s += ",J301009 =  " & ToSqlLiteralJ07026FS7(dt("tb2_J0010"))
                    End If

                    ' nullPos is taken after the NENDO and J0010 assignments. The later
                    ' substitution therefore scans only the unquoted J0011 to J0019 part and
                    ' leaves the earlier text exactly as built.
                    Dim nullPos As Integer = s.Length
                    ' J0011 through J0019 are appended as bare text with no quoting, so these
                    ' columns receive numeric literals. A DBNull value becomes an empty
                    ' string, and that assignment is given NULL before the WHERE clause is added.
                    If dt("tb2_DIV") = 19 Then
                        ' In every group below, source J001N writes column J301N followed by the
                        ' two-digit suffix DIV minus 18. For example, DIV 21 with J0011 equal to
                        ' 350 appends ,J301103 =  350. The value's ToString text is inserted as
                        ' is, so it must read as a valid SQL literal.
                        s &= ",J301101 =  " & dt("tb2_J0011").ToString
                    End If
                    If dt("tb2_DIV") = 20 Then
                        s &= ",J301102 =  " & dt("tb2_J0011").ToString
                    End If
                    If dt("tb2_DIV") = 21 Then
                        s &= ",J301103 =  " & dt("tb2_J0011").ToString
                    End If
                    If dt("tb2_DIV") = 22 Then
                        s &= ",J301104 =  " & dt("tb2_J0011").ToString
                    End If
                    If dt("tb2_DIV") = 23 Then
                        s &= ",J301105 =  " & dt("tb2_J0011").ToString
                    End If
                    If dt("tb2_DIV") = 24 Then
                        s &= ",J301106 =  " & dt("tb2_J0011").ToString
                    End If
                    If dt("tb2_DIV") = 25 Then
                        s &= ",J301107 =  " & dt("tb2_J0011").ToString
                    End If
                    If dt("tb2_DIV") = 26 Then
                        s &= ",J301108 =  " & dt("tb2_J0011").ToString
                    End If
                    If dt("tb2_DIV") = 27 Then
                        s &= ",J301109 =  " & dt("tb2_J0011").ToString
                    End If

                    ' J0012 fills the J3012xx columns by the same rule; for example, DIV 27 writes
                    ' J301209.
                    If dt("tb2_DIV") = 19 Then
                        s &= ",J301201 =  " & dt("tb2_J0012").ToString
                    End If
                    If dt("tb2_DIV") = 20 Then
                        s &= ",J301202 =  " & dt("tb2_J0012").ToString
                    End If
                    If dt("tb2_DIV") = 21 Then
                        s &= ",J301203 =  " & dt("tb2_J0012").ToString
                    End If
                    If dt("tb2_DIV") = 22 Then
                        s &= ",J301204 =  " & dt("tb2_J0012").ToString
                    End If
                    If dt("tb2_DIV") = 23 Then
                        s &= ",J301205 =  " & dt("tb2_J0012").ToString
                    End If
                    If dt("tb2_DIV") = 24 Then
                        s &= ",J301206 =  " & dt("tb2_J0012").ToString
                    End If
                    If dt("tb2_DIV") = 25 Then
                        s &= ",J301207 =  " & dt("tb2_J0012").ToString
                    End If
                    If dt("tb2_DIV") = 26 Then
                        s &= ",J301208 =  " & dt("tb2_J0012").ToString
                    End If
                    If dt("tb2_DIV") = 27 Then
                        s &= ",J301209 =  " & dt("tb2_J0012").ToString
                    End If

                    ' J0013 fills the J3013xx columns; for example, DIV 19 writes J301301.
                    If dt("tb2_DIV") = 19 Then
                        s &= ",J301301 =  " & dt("tb2_J0013").ToString
                    End If
                    If dt("tb2_DIV") = 20 Then
                        s &= ",J301302 =  " & dt("tb2_J0013").ToString
                    End If
                    If dt("tb2_DIV") = 21 Then
                        s &= ",J301303 =  " & dt("tb2_J0013").ToString
                    End If
                    If dt("tb2_DIV") = 22 Then
                        s &= ",J301304 =  " & dt("tb2_J0013").ToString
                    End If
                    If dt("tb2_DIV") = 23 Then
                        s &= ",J301305 =  " & dt("tb2_J0013").ToString
                    End If
                    If dt("tb2_DIV") = 24 Then
                        s &= ",J301306 =  " & dt("tb2_J0013").ToString
                    End If
                    If dt("tb2_DIV") = 25 Then
                        s &= ",J301307 =  " & dt("tb2_J0013").ToString
                    End If
                    If dt("tb2_DIV") = 26 Then
                        s &= ",J301308 =  " & dt("tb2_J0013").ToString
                    End If
                    If dt("tb2_DIV") = 27 Then
                        s &= ",J301309 =  " & dt("tb2_J0013").ToString
                    End If

                    ' J0014 fills the J3014xx columns by the same DIV-to-suffix rule.
                    If dt("tb2_DIV") = 19 Then
                        s &= ",J301401 =  " & dt("tb2_J0014").ToString
                    End If
                    If dt("tb2_DIV") = 20 Then
                        s &= ",J301402 =  " & dt("tb2_J0014").ToString
                    End If
                    If dt("tb2_DIV") = 21 Then
                        s &= ",J301403 =  " & dt("tb2_J0014").ToString
                    End If
                    If dt("tb2_DIV") = 22 Then
                        s &= ",J301404 =  " & dt("tb2_J0014").ToString
                    End If
                    If dt("tb2_DIV") = 23 Then
                        s &= ",J301405 =  " & dt("tb2_J0014").ToString
                    End If
                    If dt("tb2_DIV") = 24 Then
                        s &= ",J301406 =  " & dt("tb2_J0014").ToString
                    End If
                    If dt("tb2_DIV") = 25 Then
                        s &= ",J301407 =  " & dt("tb2_J0014").ToString
                    End If
                    If dt("tb2_DIV") = 26 Then
                        s &= ",J301408 =  " & dt("tb2_J0014").ToString
                    End If
                    If dt("tb2_DIV") = 27 Then
                        s &= ",J301409 =  " & dt("tb2_J0014").ToString
                    End If

                    ' J0015 fills the J3015xx columns by the same rule.
                    If dt("tb2_DIV") = 19 Then
                        s &= ",J301501 =  " & dt("tb2_J0015").ToString
                    End If
                    If dt("tb2_DIV") = 20 Then
                        s &= ",J301502 =  " & dt("tb2_J0015").ToString
                    End If
                    If dt("tb2_DIV") = 21 Then
                        s &= ",J301503 =  " & dt("tb2_J0015").ToString
                    End If
                    If dt("tb2_DIV") = 22 Then
                        s &= ",J301504 =  " & dt("tb2_J0015").ToString
                    End If
                    If dt("tb2_DIV") = 23 Then
                        s &= ",J301505 =  " & dt("tb2_J0015").ToString
                    End If
                    If dt("tb2_DIV") = 24 Then
                        s &= ",J301506 =  " & dt("tb2_J0015").ToString
                    End If
                    If dt("tb2_DIV") = 25 Then
                        s &= ",J301507 =  " & dt("tb2_J0015").ToString
                    End If
                    If dt("tb2_DIV") = 26 Then
                        s &= ",J301508 =  " & dt("tb2_J0015").ToString
                    End If
                    If dt("tb2_DIV") = 27 Then
                        s &= ",J301509 =  " & dt("tb2_J0015").ToString
                    End If

                    ' J0017 fills the J3017xx columns; for example, DIV 25 writes J301707.
                    If dt("tb2_DIV") = 19 Then
                        s &= ",J301701 =  " & dt("tb2_J0017").ToString
                    End If
                    If dt("tb2_DIV") = 20 Then
                        s &= ",J301702 =  " & dt("tb2_J0017").ToString
                    End If
                    If dt("tb2_DIV") = 21 Then
                        s &= ",J301703 =  " & dt("tb2_J0017").ToString
                    End If
                    If dt("tb2_DIV") = 22 Then
                        s &= ",J301704 =  " & dt("tb2_J0017").ToString
                    End If
                    If dt("tb2_DIV") = 23 Then
                        s &= ",J301705 =  " & dt("tb2_J0017").ToString
                    End If
                    If dt("tb2_DIV") = 24 Then
                        s &= ",J301706 =  " & dt("tb2_J0017").ToString
                    End If
                    If dt("tb2_DIV") = 25 Then
                        s &= ",J301707 =  " & dt("tb2_J0017").ToString
                    End If
                    If dt("tb2_DIV") = 26 Then
                        s &= ",J301708 =  " & dt("tb2_J0017").ToString
                    End If
                    If dt("tb2_DIV") = 27 Then
                        s &= ",J301709 =  " & dt("tb2_J0017").ToString
                    End If

                    ' J0018 fills the J3018xx columns by the same rule.
                    If dt("tb2_DIV") = 19 Then
                        s &= ",J301801 =  " & dt("tb2_J0018").ToString
                    End If
                    If dt("tb2_DIV") = 20 Then
                        s &= ",J301802 =  " & dt("tb2_J0018").ToString
                    End If
                    If dt("tb2_DIV") = 21 Then
                        s &= ",J301803 =  " & dt("tb2_J0018").ToString
                    End If
                    If dt("tb2_DIV") = 22 Then
                        s &= ",J301804 =  " & dt("tb2_J0018").ToString
                    End If
                    If dt("tb2_DIV") = 23 Then
                        s &= ",J301805 =  " & dt("tb2_J0018").ToString
                    End If
                    If dt("tb2_DIV") = 24 Then
                        s &= ",J301806 =  " & dt("tb2_J0018").ToString
                    End If
                    If dt("tb2_DIV") = 25 Then
                        s &= ",J301807 =  " & dt("tb2_J0018").ToString
                    End If
                    If dt("tb2_DIV") = 26 Then
                        s &= ",J301808 =  " & dt("tb2_J0018").ToString
                    End If
                    If dt("tb2_DIV") = 27 Then
                        s &= ",J301809 =  " & dt("tb2_J0018").ToString
                    End If

                    ' J0019 is appended last, so its assignment ends the string. If its value is
                    ' empty, the string ends in "=  " with no comma after it, and that is why a
                    ' comma is appended before the NULL replacement runs. For an integral DIV in
                    ' range, the SET list now holds NENDO plus nine assignments.
                    If dt("tb2_DIV") = 19 Then
                        s &= ",J301901 =  " & dt("tb2_J0019").ToString
                    End If
                    If dt("tb2_DIV") = 20 Then
                        s &= ",J301902 =  " & dt("tb2_J0019").ToString
                    End If
                    If dt("tb2_DIV") = 21 Then
                        s &= ",J301903 =  " & dt("tb2_J0019").ToString
                    End If
                    If dt("tb2_DIV") = 22 Then
                        s &= ",J301904 =  " & dt("tb2_J0019").ToString
                    End If
                    If dt("tb2_DIV") = 23 Then
                        s &= ",J301905 =  " & dt("tb2_J0019").ToString
                    End If
                    If dt("tb2_DIV") = 24 Then
                        s &= ",J301906 =  " & dt("tb2_J0019").ToString
                    End If
                    If dt("tb2_DIV") = 25 Then
                        s &= ",J301907 =  " & dt("tb2_J0019").ToString
                    End If
                    If dt("tb2_DIV") = 26 Then
                        s &= ",J301908 =  " & dt("tb2_J0019").ToString
                    End If
                    If dt("tb2_DIV") = 27 Then
                        s &= ",J301909 =  " & dt("tb2_J0019").ToString
                    End If


                    ' The key comes from tb1, so each statement touches only the JISYFINP3 row
                    ' that produced this joined row. One tb1 row can join with up to nine tb2
                    ' rows, one per DIV, and each of them updates a different set of columns
                    ' on the same row. If two tb2 rows share the same key and DIV, both write
                    ' the same columns, and the one read later wins. ORDER BY DIV does not fix
                    ' the order between such rows. NENDO is quoted here, while TCD and HCD are
                    ' inserted unquoted.
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    s = s.Substring(0, nullPos) & (s.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' By this point any empty unquoted assignment has been rewritten. For DIV 21
                    ' with J0011 empty, the tail ",J301103 =  ,J301203 =  5" gets a comma
                    ' appended, Replace turns "=  ," into "=  NULL,", and TrimEnd removes the
                    ' trailing comma, giving ",J301103 =  NULL,J301203 =  5". The WHERE clause is
                    ' added only after that, so its text is never scanned by the Replace.
                    s += " where NENDO = " & ToSqlLiteralJ07026FS7(dt("tb1_NENDO")) & " and TCD = " & dt("tb1_TCD") & " and HCD = " & dt("tb1_HCD") & ";"

                    ' Each UPDATE runs immediately, while the reader is still on the current row.
                    ' This method rolls nothing back, so if a later row fails, the updates already
                    ' executed are not undone here, and the exception ends the loop.
                    db.ExecuteSql(s, -1)
                End While
            End If

            ' This line is reached only after the loop has finished without an exception.
            rtn = True
        Catch ex As Exception
            ' Every failure, whether in reading or in executing, is rethrown with the method name
            ' in front of the message and the original kept as InnerException, so callers can tell
            ' which routine failed.
            Throw New Exception("J07026FS7 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. dt is still Nothing only if
            ' ExecuteSql2 threw before returning.
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Renders any value as a single-quoted SQL string literal by doubling embedded quotes; for
    ''' example, ab'c becomes 'ab''c'. Convert.ToString turns Nothing and DBNull into an empty
    ''' string, so both become '' and never NULL. The function is Shared and uses no instance state.
    ''' </summary>
    Private Shared Function ToSqlLiteralJ07026FS7(ByVal value As Object) As String
        Return "'" & Convert.ToString(value).Replace("'", "''") & "'"
    End Function
#End Region

End Class

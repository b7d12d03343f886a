' Copies values from JISY09F21A rows into JISYFINP2 for one NENDO and TCD, which are read from
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ when the query text is built, so both must hold the wanted values
' before J08022FS6 is called. One select joins the two tables on NENDO, TCD and HCD and keeps only
' tb2 rows whose DIV is 10 to 16. For each joined row, an UPDATE is built and run against the
' matching JISYFINP2 row. The row's DIV picks the column suffix 01 to 07, and its J0010 to J0019
' values land in the J2010xx to J2019xx columns in that order.
Option Explicit On

Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has had its UPDATE run, including when the select finds
    ''' no rows. Any failure is rethrown, so a caller sees True or an exception and never a False
    ''' result.
    ''' </summary>
    Public Function J08022FS6() As Boolean
        ' Starts as Nothing so the Finally block can tell whether the select ever produced a
        ' reader to dispose.
        Dim dr As OdbcDataReader = Nothing
        ' Default result, which is replaced by True only after the loop completes. The Catch
        ' rethrows instead of returning, so this value does not reach the caller.
        J08022FS6 = False

        ' Every column is aliased with a tb1_ or tb2_ prefix because both tables have NENDO, TCD
        ' and HCD. The aliases give each value a unique name for the reader lookups below.
        Dim sql = "select "
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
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

        ' The tb1 list has nine groups, J2010xx through J2019xx, each with suffixes 01 to 15. The
        ' UPDATE below writes only suffixes 01 to 07 of each group.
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

        ' The source side is one DIV and ten values, J0010 to J0019. Each joined row's ten values
        ' go into one column of each of the ten target groups.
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

        ' The join needs all three keys to match, so one JISYFINP2 row can pair with several
        ' JISY09F21A rows that differ only in DIV. Each pairing becomes its own UPDATE of that
        ' same target row.
        sql &= " from JISYFINP2 as tb1"
        sql &= " inner join JISY09F21A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' The range 10 to 16 matches exactly the seven DIV branches below. A DIV outside it would
        ' produce an UPDATE that only reassigns NENDO.
        sql &= " where tb2.DIV between 10 and 16"
        ' NENDO is compared as quoted text and TCD is pasted unquoted, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must
        ' render as a number. Ordering by DIV makes the updates for one key run from suffix 01
        ' upward. If two joined rows share a key and a DIV, the later row's values overwrite the
        ' earlier ones.
        sql &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            dr = db.ExecuteSql2(sql, -1)
            ' With no rows the loop is skipped and the method still reaches the True assignment.
            If dr.HasRows = True Then
                Do While dr.Read
                    ' A fresh statement is started for every joined row, so no assignment carries
                    ' over from one row to the next.
                    Dim updatesql = "UPDATE JISYFINP2 SET "

                    ' NENDO is set to its own value, so the SET list always has a first item. That
                    ' lets every later assignment begin with a comma without leaving a leading
                    ' comma after SET.
                    updatesql += " NENDO =  " & "'" + Replace(dr("tb1_NENDO") & "", "'", "''") + "'"

                    ' DIV selects the suffix as DIV minus 9: 10 gives 01 and 16 gives 07. For
                    ' example, a row with DIV 12 writes J201003 here and J201103 through J201903
                    ' in the blocks below.
                    If dr("tb2_DIV") = 10 Then
                        ' J0010 is the only source value written as quoted text, with single
                        ' quotes doubled. A null J0010 becomes an empty quoted string, not NULL,
                        ' because these assignments are placed before nullPos.
                        updatesql += ",J201001 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 11 Then
                        updatesql += ",J201002 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 12 Then
                        updatesql += ",J201003 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 13 Then
                        updatesql += ",J201004 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 14 Then
                        updatesql += ",J201005 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 15 Then
                        updatesql += ",J201006 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 16 Then
                        updatesql += ",J201007 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' Marks where the unquoted assignments start, so the NULL rewrite below only
                    ' scans text after this point. Quoted J0010 text and NENDO are never touched
                    ' by that rewrite, even if they happen to contain "=  ,".
                    Dim nullPos As Integer = updatesql.Length
                    ' J0011 to J0019 are pasted in unquoted, so their text must already be a
                    ' valid SQL number. A null gives empty text, and that assignment is given
                    ' NULL before the WHERE clause is added.
                    If dr("tb2_DIV") = 10 Then
                        ' Only one of the seven branches in each block can match a row's DIV, so
                        ' each block adds exactly one assignment. This first block copies J0011
                        ' into the J2011xx column for that DIV.
                        updatesql += ",J201101 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        updatesql += ",J201102 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        updatesql += ",J201103 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        updatesql += ",J201104 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        updatesql += ",J201105 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        updatesql += ",J201106 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        updatesql += ",J201107 =  " + dr("tb2_J0011").ToString
                    End If

                    ' J0012 feeds the J2012xx column chosen by the same DIV-to-suffix rule.
                    If dr("tb2_DIV") = 10 Then
                        updatesql += ",J201201 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        updatesql += ",J201202 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        updatesql += ",J201203 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        updatesql += ",J201204 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        updatesql += ",J201205 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        updatesql += ",J201206 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        updatesql += ",J201207 =  " + dr("tb2_J0012").ToString
                    End If

                    ' J0013 feeds J2013xx. For DIV 15, for example, the target is J201306.
                    If dr("tb2_DIV") = 10 Then
                        updatesql += ",J201301 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        updatesql += ",J201302 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        updatesql += ",J201303 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        updatesql += ",J201304 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        updatesql += ",J201305 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        updatesql += ",J201306 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        updatesql += ",J201307 =  " + dr("tb2_J0013").ToString
                    End If

                    ' J0014 feeds J2014xx. The spacing "=  " must stay exactly two spaces in every
                    ' assignment, because the NULL rewrite looks for that exact text.
                    If dr("tb2_DIV") = 10 Then
                        updatesql += ",J201401 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        updatesql += ",J201402 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        updatesql += ",J201403 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        updatesql += ",J201404 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        updatesql += ",J201405 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        updatesql += ",J201406 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        updatesql += ",J201407 =  " + dr("tb2_J0014").ToString
                    End If

                    ' J0015 feeds J2015xx, using the same seven-branch pattern.
                    If dr("tb2_DIV") = 10 Then
                        updatesql += ",J201501 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        updatesql += ",J201502 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        updatesql += ",J201503 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        updatesql += ",J201504 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        updatesql += ",J201505 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        updatesql += ",J201506 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        updatesql += ",J201507 =  " + dr("tb2_J0015").ToString
                    End If

                    ' J0016 feeds J2016xx.
                    If dr("tb2_DIV") = 10 Then
                        updatesql += ",J201601 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        updatesql += ",J201602 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        updatesql += ",J201603 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        updatesql += ",J201604 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        updatesql += ",J201605 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        updatesql += ",J201606 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        updatesql += ",J201607 =  " + dr("tb2_J0016").ToString
                    End If

                    ' J0017 feeds J2017xx.
                    If dr("tb2_DIV") = 10 Then
                        updatesql += ",J201701 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        updatesql += ",J201702 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        updatesql += ",J201703 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        updatesql += ",J201704 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        updatesql += ",J201705 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        updatesql += ",J201706 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        updatesql += ",J201707 =  " + dr("tb2_J0017").ToString
                    End If


                    ' J0018 feeds J2018xx.
                    If dr("tb2_DIV") = 10 Then
                        updatesql += ",J201801 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        updatesql += ",J201802 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        updatesql += ",J201803 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        updatesql += ",J201804 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        updatesql += ",J201805 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        updatesql += ",J201806 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        updatesql += ",J201807 =  " + dr("tb2_J0018").ToString
                    End If

                    ' J0019 feeds J2019xx. After this last block, the text past nullPos holds nine
                    ' unquoted assignments, and any of them can end in "=  " with nothing after
                    ' it.
                    If dr("tb2_DIV") = 10 Then
                        updatesql += ",J201901 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        updatesql += ",J201902 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        updatesql += ",J201903 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        updatesql += ",J201904 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        updatesql += ",J201905 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        updatesql += ",J201906 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        updatesql += ",J201907 =  " + dr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    updatesql = updatesql.Substring(0, nullPos) & (updatesql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The target row is found by the joined row's own NENDO, TCD and HCD. NENDO
                    ' gets its quotes doubled, while TCD and HCD are pasted as unquoted text from
                    ' the reader.
                    updatesql += " where NENDO = '" & Replace(dr("tb1_NENDO") & "", "'", "''") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"

                    ' Each statement runs before the next Read. If one fails, the statements
                    ' already run stay executed, the remaining rows are not processed, and the
                    ' error goes to the Catch.
                    db.ExecuteSql(updatesql, -1)
                Loop
            End If

            ' Reached only when every row's statement ran without an exception, or when there were
            ' no rows.
            J08022FS6 = True
        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as the
            ' inner exception, so the first failing call can still be traced.
            Throw New Exception("J08022FS6 " & ex.Message, ex)
        Finally
            ' Runs on success and on the rethrow path. The reader is Nothing only if the select
            ' itself failed before returning one.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

End Class

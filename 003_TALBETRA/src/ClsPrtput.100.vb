' Copies values from JISY08F31B into JISYFINP2 for the current year and prefecture, using one
' select and then one UPDATE per selected row. The select joins the two tables on NENDO, TCD and
' HCD and keeps DIV 10 to 18. Each result row carries the target key from tb1 and the DIV plus the
' ten source columns J0010 to J0019 from tb2. For each row, the loop builds an UPDATE whose SET
' list is chosen by DIV and sends it through db.ExecuteSql. The select's reader stays open while
' this happens, is disposed in Finally, and any error is rethrown with the method name in front.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Copies the DIV 10 to 18 rows of JISY08F31B into columns 01 to 09 of each J2010 to J2019
    ''' group in JISYFINP2. Only rows for year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ are used. Any
    ''' error is rethrown, so the function returns True or throws and never returns False.
    ''' </summary>
    Public Function J07036FS6() As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader
        ' before something failed, and disposes it only in that case.
        Dim rd1 As OdbcDataReader = Nothing
        ' Set to True only after the loop ends. The Catch block always throws, so the initial
        ' False value is never what the method returns.
        Dim rtn As Boolean = False
        ' The select is built by appending pieces with no separator added between them. That is
        ' why every piece after the first column begins with a comma or a leading space; dropping
        ' one would run two tokens together.
        Dim str_sql As String = ""


        '中間テーブル2
        str_sql = "select "
        ' Every selected column gets an alias prefixed tb1_ or tb2_. The loop reads values only by
        ' these aliases, so names present in both tables, such as NENDO, TCD and HCD, stay
        ' distinct in the reader.
        str_sql = str_sql + " tb1.NENDO as tb1_NENDO"
        ' Read back in the loop to build each UPDATE's where clause, together with tb1_NENDO and
        ' tb1_HCD.
        str_sql = str_sql + ",tb1.TCD as tb1_TCD"
        ' HCD is not restricted by the where clause. Every HCD that exists in both tables for the
        ' chosen year and prefecture produces its own joined rows, and therefore its own UPDATE
        ' statements.
        str_sql = str_sql + ",tb1.HCD as tb1_HCD"

        ' Each group J2010 to J2019 has fifteen columns, 01 to 15. This method writes only 01 to
        ' 09 in each group, one per DIV from 10 to 18. Columns 10 to 15 are left as they are.
        str_sql = str_sql + ",tb1.J201001 as tb1_J201001"
        ' The group J2010 is filled from J0010. A DIV 11 row, for example, sets J201002, because
        ' 11 minus 9 is 2.
        str_sql = str_sql + ",tb1.J201002 as tb1_J201002"
        str_sql = str_sql + ",tb1.J201003 as tb1_J201003"
        str_sql = str_sql + ",tb1.J201004 as tb1_J201004"
        str_sql = str_sql + ",tb1.J201005 as tb1_J201005"
        str_sql = str_sql + ",tb1.J201006 as tb1_J201006"
        str_sql = str_sql + ",tb1.J201007 as tb1_J201007"
        str_sql = str_sql + ",tb1.J201008 as tb1_J201008"
        str_sql = str_sql + ",tb1.J201009 as tb1_J201009"
        ' Under the DIV-to-suffix rule, suffixes 10 to 15 would need DIV values 19 to 24. The
        ' where clause excludes those values, so this method never sets these columns.
        str_sql = str_sql + ",tb1.J201010 as tb1_J201010"
        str_sql = str_sql + ",tb1.J201011 as tb1_J201011"
        str_sql = str_sql + ",tb1.J201012 as tb1_J201012"
        str_sql = str_sql + ",tb1.J201013 as tb1_J201013"
        str_sql = str_sql + ",tb1.J201014 as tb1_J201014"
        str_sql = str_sql + ",tb1.J201015 as tb1_J201015"

        ' Group J2011 is filled from J0011. A DIV 12 row sets J201103, because 12 minus 9 is 3.
        str_sql = str_sql + ",tb1.J201101 as tb1_J201101"
        str_sql = str_sql + ",tb1.J201102 as tb1_J201102"
        str_sql = str_sql + ",tb1.J201103 as tb1_J201103"
        str_sql = str_sql + ",tb1.J201104 as tb1_J201104"
        str_sql = str_sql + ",tb1.J201105 as tb1_J201105"
        str_sql = str_sql + ",tb1.J201106 as tb1_J201106"
        str_sql = str_sql + ",tb1.J201107 as tb1_J201107"
        str_sql = str_sql + ",tb1.J201108 as tb1_J201108"
        str_sql = str_sql + ",tb1.J201109 as tb1_J201109"
        str_sql = str_sql + ",tb1.J201110 as tb1_J201110"
        str_sql = str_sql + ",tb1.J201111 as tb1_J201111"
        str_sql = str_sql + ",tb1.J201112 as tb1_J201112"
        str_sql = str_sql + ",tb1.J201113 as tb1_J201113"
        str_sql = str_sql + ",tb1.J201114 as tb1_J201114"
        str_sql = str_sql + ",tb1.J201115 as tb1_J201115"

        ' Group J2012 is filled from J0012. A DIV 14 row sets J201205, because 14 minus 9 is 5.
        str_sql = str_sql + ",tb1.J201201 as tb1_J201201"
        str_sql = str_sql + ",tb1.J201202 as tb1_J201202"
        str_sql = str_sql + ",tb1.J201203 as tb1_J201203"
        str_sql = str_sql + ",tb1.J201204 as tb1_J201204"
        str_sql = str_sql + ",tb1.J201205 as tb1_J201205"
        str_sql = str_sql + ",tb1.J201206 as tb1_J201206"
        str_sql = str_sql + ",tb1.J201207 as tb1_J201207"
        str_sql = str_sql + ",tb1.J201208 as tb1_J201208"
        str_sql = str_sql + ",tb1.J201209 as tb1_J201209"
        str_sql = str_sql + ",tb1.J201210 as tb1_J201210"
        str_sql = str_sql + ",tb1.J201211 as tb1_J201211"
        str_sql = str_sql + ",tb1.J201212 as tb1_J201212"
        str_sql = str_sql + ",tb1.J201213 as tb1_J201213"
        str_sql = str_sql + ",tb1.J201214 as tb1_J201214"
        str_sql = str_sql + ",tb1.J201215 as tb1_J201215"

        ' Group J2013 is filled from J0013. A DIV 15 row sets J201306, because 15 minus 9 is 6.
        str_sql = str_sql + ",tb1.J201301 as tb1_J201301"
        str_sql = str_sql + ",tb1.J201302 as tb1_J201302"
        str_sql = str_sql + ",tb1.J201303 as tb1_J201303"
        str_sql = str_sql + ",tb1.J201304 as tb1_J201304"
        str_sql = str_sql + ",tb1.J201305 as tb1_J201305"
        str_sql = str_sql + ",tb1.J201306 as tb1_J201306"
        str_sql = str_sql + ",tb1.J201307 as tb1_J201307"
        str_sql = str_sql + ",tb1.J201308 as tb1_J201308"
        str_sql = str_sql + ",tb1.J201309 as tb1_J201309"
        str_sql = str_sql + ",tb1.J201310 as tb1_J201310"
        str_sql = str_sql + ",tb1.J201311 as tb1_J201311"
        str_sql = str_sql + ",tb1.J201312 as tb1_J201312"
        str_sql = str_sql + ",tb1.J201313 as tb1_J201313"
        str_sql = str_sql + ",tb1.J201314 as tb1_J201314"
        str_sql = str_sql + ",tb1.J201315 as tb1_J201315"

        ' Group J2014 is filled from J0014. A DIV 16 row sets J201407, because 16 minus 9 is 7.
        str_sql = str_sql + ",tb1.J201401 as tb1_J201401"
        str_sql = str_sql + ",tb1.J201402 as tb1_J201402"
        str_sql = str_sql + ",tb1.J201403 as tb1_J201403"
        str_sql = str_sql + ",tb1.J201404 as tb1_J201404"
        str_sql = str_sql + ",tb1.J201405 as tb1_J201405"
        str_sql = str_sql + ",tb1.J201406 as tb1_J201406"
        str_sql = str_sql + ",tb1.J201407 as tb1_J201407"
        str_sql = str_sql + ",tb1.J201408 as tb1_J201408"
        str_sql = str_sql + ",tb1.J201409 as tb1_J201409"
        str_sql = str_sql + ",tb1.J201410 as tb1_J201410"
        str_sql = str_sql + ",tb1.J201411 as tb1_J201411"
        str_sql = str_sql + ",tb1.J201412 as tb1_J201412"
        str_sql = str_sql + ",tb1.J201413 as tb1_J201413"
        str_sql = str_sql + ",tb1.J201414 as tb1_J201414"
        str_sql = str_sql + ",tb1.J201415 as tb1_J201415"

        ' Group J2015 is filled from J0015. A DIV 17 row sets J201508, because 17 minus 9 is 8.
        str_sql = str_sql + ",tb1.J201501 as tb1_J201501"
        str_sql = str_sql + ",tb1.J201502 as tb1_J201502"
        str_sql = str_sql + ",tb1.J201503 as tb1_J201503"
        str_sql = str_sql + ",tb1.J201504 as tb1_J201504"
        str_sql = str_sql + ",tb1.J201505 as tb1_J201505"
        str_sql = str_sql + ",tb1.J201506 as tb1_J201506"
        str_sql = str_sql + ",tb1.J201507 as tb1_J201507"
        str_sql = str_sql + ",tb1.J201508 as tb1_J201508"
        str_sql = str_sql + ",tb1.J201509 as tb1_J201509"
        str_sql = str_sql + ",tb1.J201510 as tb1_J201510"
        str_sql = str_sql + ",tb1.J201511 as tb1_J201511"
        str_sql = str_sql + ",tb1.J201512 as tb1_J201512"
        str_sql = str_sql + ",tb1.J201513 as tb1_J201513"
        str_sql = str_sql + ",tb1.J201514 as tb1_J201514"
        str_sql = str_sql + ",tb1.J201515 as tb1_J201515"

        ' Group J2016 is filled from J0016. A DIV 18 row sets J201609, the last suffix any DIV can
        ' reach.
        str_sql = str_sql + ",tb1.J201601 as tb1_J201601"
        str_sql = str_sql + ",tb1.J201602 as tb1_J201602"
        str_sql = str_sql + ",tb1.J201603 as tb1_J201603"
        str_sql = str_sql + ",tb1.J201604 as tb1_J201604"
        str_sql = str_sql + ",tb1.J201605 as tb1_J201605"
        str_sql = str_sql + ",tb1.J201606 as tb1_J201606"
        str_sql = str_sql + ",tb1.J201607 as tb1_J201607"
        str_sql = str_sql + ",tb1.J201608 as tb1_J201608"
        str_sql = str_sql + ",tb1.J201609 as tb1_J201609"
        str_sql = str_sql + ",tb1.J201610 as tb1_J201610"
        str_sql = str_sql + ",tb1.J201611 as tb1_J201611"
        str_sql = str_sql + ",tb1.J201612 as tb1_J201612"
        str_sql = str_sql + ",tb1.J201613 as tb1_J201613"
        str_sql = str_sql + ",tb1.J201614 as tb1_J201614"
        str_sql = str_sql + ",tb1.J201615 as tb1_J201615"

        ' Group J2017 is filled from J0017. A DIV 10 row sets J201701, the first suffix.
        str_sql = str_sql + ",tb1.J201701 as tb1_J201701"
        str_sql = str_sql + ",tb1.J201702 as tb1_J201702"
        str_sql = str_sql + ",tb1.J201703 as tb1_J201703"
        str_sql = str_sql + ",tb1.J201704 as tb1_J201704"
        str_sql = str_sql + ",tb1.J201705 as tb1_J201705"
        str_sql = str_sql + ",tb1.J201706 as tb1_J201706"
        str_sql = str_sql + ",tb1.J201707 as tb1_J201707"
        str_sql = str_sql + ",tb1.J201708 as tb1_J201708"
        str_sql = str_sql + ",tb1.J201709 as tb1_J201709"
        str_sql = str_sql + ",tb1.J201710 as tb1_J201710"
        str_sql = str_sql + ",tb1.J201711 as tb1_J201711"
        str_sql = str_sql + ",tb1.J201712 as tb1_J201712"
        str_sql = str_sql + ",tb1.J201713 as tb1_J201713"
        str_sql = str_sql + ",tb1.J201714 as tb1_J201714"
        str_sql = str_sql + ",tb1.J201715 as tb1_J201715"

        ' Group J2018 is filled from J0018. A DIV 13 row sets J201804.
        str_sql = str_sql + ",tb1.J201801 as tb1_J201801"
        str_sql = str_sql + ",tb1.J201802 as tb1_J201802"
        str_sql = str_sql + ",tb1.J201803 as tb1_J201803"
        str_sql = str_sql + ",tb1.J201804 as tb1_J201804"
        str_sql = str_sql + ",tb1.J201805 as tb1_J201805"
        str_sql = str_sql + ",tb1.J201806 as tb1_J201806"
        str_sql = str_sql + ",tb1.J201807 as tb1_J201807"
        str_sql = str_sql + ",tb1.J201808 as tb1_J201808"
        str_sql = str_sql + ",tb1.J201809 as tb1_J201809"
        str_sql = str_sql + ",tb1.J201810 as tb1_J201810"
        str_sql = str_sql + ",tb1.J201811 as tb1_J201811"
        str_sql = str_sql + ",tb1.J201812 as tb1_J201812"
        str_sql = str_sql + ",tb1.J201813 as tb1_J201813"
        str_sql = str_sql + ",tb1.J201814 as tb1_J201814"
        str_sql = str_sql + ",tb1.J201815 as tb1_J201815"

        ' Group J2019 is filled from J0019. A DIV 11 row sets J201902.
        str_sql = str_sql + ",tb1.J201901 as tb1_J201901"
        str_sql = str_sql + ",tb1.J201902 as tb1_J201902"
        str_sql = str_sql + ",tb1.J201903 as tb1_J201903"
        str_sql = str_sql + ",tb1.J201904 as tb1_J201904"
        str_sql = str_sql + ",tb1.J201905 as tb1_J201905"
        str_sql = str_sql + ",tb1.J201906 as tb1_J201906"
        str_sql = str_sql + ",tb1.J201907 as tb1_J201907"
        str_sql = str_sql + ",tb1.J201908 as tb1_J201908"
        str_sql = str_sql + ",tb1.J201909 as tb1_J201909"
        str_sql = str_sql + ",tb1.J201910 as tb1_J201910"
        str_sql = str_sql + ",tb1.J201911 as tb1_J201911"
        str_sql = str_sql + ",tb1.J201912 as tb1_J201912"
        str_sql = str_sql + ",tb1.J201913 as tb1_J201913"
        str_sql = str_sql + ",tb1.J201914 as tb1_J201914"
        str_sql = str_sql + ",tb1.J201915 as tb1_J201915"

        ' DIV chooses the column suffix inside each group. J0010 to J0019 supply the values for
        ' groups J2010 to J2019, in that order.
        str_sql = str_sql + ",tb2.DIV as tb2_DIV"
        ' The loop looks up each of the aliases tb2_J0010 to tb2_J0019 in nine places, one per
        ' DIV, and looks up tb2_DIV ninety times per row. Renaming an alias here means renaming
        ' every lookup of it below.
        str_sql = str_sql + ",tb2.J0010 as tb2_J0010"
        str_sql = str_sql + ",tb2.J0011 as tb2_J0011"
        str_sql = str_sql + ",tb2.J0012 as tb2_J0012"
        str_sql = str_sql + ",tb2.J0013 as tb2_J0013"
        str_sql = str_sql + ",tb2.J0014 as tb2_J0014"
        str_sql = str_sql + ",tb2.J0015 as tb2_J0015"
        str_sql = str_sql + ",tb2.J0016 as tb2_J0016"
        str_sql = str_sql + ",tb2.J0017 as tb2_J0017"
        str_sql = str_sql + ",tb2.J0018 as tb2_J0018"
        str_sql = str_sql + ",tb2.J0019 as tb2_J0019"
        ' tb1 is the table that the UPDATE statements in the loop write back to.
        str_sql = str_sql + " from JISYFINP2 as tb1"
        ' The join matches on year, prefecture and HCD. A JISYFINP2 row with no JISY08F31B row for
        ' the same key is not touched. Several DIV rows for one key all update the same target
        ' row, each in its own column.
        str_sql = str_sql + " inner join JISY08F31B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        '月初の財源率
        str_sql = str_sql + " where tb2.DIV between 10 and 18"

        ' The year is written as a quoted literal with single quotes doubled, so a quote in gﾈﾝﾄﾞ
        ' cannot end the literal early.
        str_sql = str_sql + " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        ' The prefecture number goes in unquoted, so TCD is compared as a number.
        str_sql = str_sql + " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows arrive in DIV order, so updates for one key fill column 01 first and 09 last. Each
        ' DIV writes different columns, so the final values do not depend on this order. The
        ' exception is two source rows that share a key and a DIV; then the one read last wins.
        str_sql = str_sql + " order by tb2.DIV;"
        ' The Try starts before the select runs. A failure in ExecuteSql2 therefore gets the same
        ' method-name prefix and Finally handling as a failure in any UPDATE.
        Try
            ' The whole select runs once. The reader that comes back is read forward only, so rows
            ' are handled one at a time in the DIV order the query asks for.
            rd1 = db.ExecuteSql2(str_sql, -1)


            ' With no matching rows, no UPDATE is sent and the method still returns True.
            If rd1.HasRows Then
                ' Each Read moves to the next joined row, and the loop ends when Read returns
                ' False. The number of UPDATE statements equals the number of joined rows. For
                ' example, one HCD with all nine DIV values from 10 to 18 gives nine UPDATEs to
                ' the same target row.
                While rd1.Read

                    ' A fresh string is started for each row, so SET items from the previous row
                    ' never carry over into this statement.
                    Dim str_update_sql As String = "UPDATE JISYFINP2 SET "

                    ' Setting NENDO to its own value gives the SET list a first item. Every
                    ' assignment after it can then start with a comma, whatever the DIV.
                    str_update_sql = str_update_sql + " NENDO =  " + "'" + rd1("tb1_NENDO") + "'"

                    ' DIV d writes column suffix d minus 9 in every group, so DIV 10 writes 01 and
                    ' DIV 18 writes 09. Only one of the nine tests in each group matches, so each
                    ' UPDATE sets NENDO plus nine columns. For example, a DIV 13 row copies J0010
                    ' to J201004, J0011 to J201104, and so on up to J0019 to J201904.
                    If rd1("tb2_DIV") = 10 Then

                        ' Only the J2010 group is written as a quoted string literal. Groups J2011
                        ' to J2019 are written unquoted, as numbers.
                        str_update_sql = str_update_sql + ",J201001 =  " + "'" + rd1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' The tests are separate If blocks rather than ElseIf, so all ninety tests run
                    ' for every row. Only the one matching DIV in each group appends anything.
                    ' Here, DIV 11 gives suffix 02.
                    If rd1("tb2_DIV") = 11 Then

                        ' The value is turned into text with ToString, and each single quote is
                        ' doubled before wrapping. A quote inside the value then stays inside the
                        ' literal instead of ending it.
                        str_update_sql = str_update_sql + ",J201002 =  " + "'" + rd1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' A DIV 12 row appends J201003 here, the third position in the group.
                    If rd1("tb2_DIV") = 12 Then

                        str_update_sql = str_update_sql + ",J201003 =  " + "'" + rd1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' A DIV 13 row appends J201004 here. The same row appends the 04 column of
                    ' each later group further down.
                    If rd1("tb2_DIV") = 13 Then

                        str_update_sql = str_update_sql + ",J201004 =  " + "'" + rd1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' A DIV 14 row appends J201005 here.
                    If rd1("tb2_DIV") = 14 Then

                        str_update_sql = str_update_sql + ",J201005 =  " + "'" + rd1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' A DIV 15 row appends J201006 here.
                    If rd1("tb2_DIV") = 15 Then

                        str_update_sql = str_update_sql + ",J201006 =  " + "'" + rd1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' A DIV 16 row appends J201007 here.
                    If rd1("tb2_DIV") = 16 Then

                        str_update_sql = str_update_sql + ",J201007 =  " + "'" + rd1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' A DIV 17 row appends J201008 here.
                    If rd1("tb2_DIV") = 17 Then

                        str_update_sql = str_update_sql + ",J201008 =  " + "'" + rd1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' A DIV 18 row appends J201009 here, the highest suffix written in this group.
                    If rd1("tb2_DIV") = 18 Then

                        str_update_sql = str_update_sql + ",J201009 =  " + "'" + rd1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' This repeats the DIV tests for group J2011, taking values from J0011. The
                    ' same pattern continues up to J2019 from J0019.
                    If rd1("tb2_DIV") = 10 Then

                        ' A null source value is written as NULL.
                        str_update_sql = str_update_sql + ",J201101 =  " + ToSqlLiteral(rd1("tb2_J0011"))
                    End If

                    ' Unlike the J2010 group, the J2011 group passes the raw field to ToSqlLiteral
                    ' instead of quoting ToString output by hand. Changing how one group is
                    ' written does not change the others.
                    If rd1("tb2_DIV") = 11 Then

                        str_update_sql = str_update_sql + ",J201102 =  " + ToSqlLiteral(rd1("tb2_J0011"))
                    End If

                    If rd1("tb2_DIV") = 12 Then

                        str_update_sql = str_update_sql + ",J201103 =  " + ToSqlLiteral(rd1("tb2_J0011"))
                    End If

                    If rd1("tb2_DIV") = 13 Then

                        str_update_sql = str_update_sql + ",J201104 =  " + ToSqlLiteral(rd1("tb2_J0011"))
                    End If

                    If rd1("tb2_DIV") = 14 Then

                        str_update_sql = str_update_sql + ",J201105 =  " + ToSqlLiteral(rd1("tb2_J0011"))
                    End If

                    If rd1("tb2_DIV") = 15 Then

                        str_update_sql = str_update_sql + ",J201106 =  " + ToSqlLiteral(rd1("tb2_J0011"))
                    End If

                    If rd1("tb2_DIV") = 16 Then

                        str_update_sql = str_update_sql + ",J201107 =  " + ToSqlLiteral(rd1("tb2_J0011"))
                    End If

                    If rd1("tb2_DIV") = 17 Then

                        str_update_sql = str_update_sql + ",J201108 =  " + ToSqlLiteral(rd1("tb2_J0011"))
                    End If

                    If rd1("tb2_DIV") = 18 Then

                        str_update_sql = str_update_sql + ",J201109 =  " + ToSqlLiteral(rd1("tb2_J0011"))
                    End If

                    ' Group J2012 starts here and takes every value from tb2_J0012. Because the
                    ' groups are tested in order J2010 to J2019, the SET list always lists its
                    ' columns in that group order.
                    If rd1("tb2_DIV") = 10 Then

                        str_update_sql = str_update_sql + ",J201201 =  " + ToSqlLiteral(rd1("tb2_J0012"))
                    End If

                    If rd1("tb2_DIV") = 11 Then

                        str_update_sql = str_update_sql + ",J201202 =  " + ToSqlLiteral(rd1("tb2_J0012"))
                    End If

                    If rd1("tb2_DIV") = 12 Then

                        str_update_sql = str_update_sql + ",J201203 =  " + ToSqlLiteral(rd1("tb2_J0012"))
                    End If

                    If rd1("tb2_DIV") = 13 Then

                        str_update_sql = str_update_sql + ",J201204 =  " + ToSqlLiteral(rd1("tb2_J0012"))
                    End If

                    If rd1("tb2_DIV") = 14 Then

                        str_update_sql = str_update_sql + ",J201205 =  " + ToSqlLiteral(rd1("tb2_J0012"))
                    End If

                    If rd1("tb2_DIV") = 15 Then

                        str_update_sql = str_update_sql + ",J201206 =  " + ToSqlLiteral(rd1("tb2_J0012"))
                    End If

                    If rd1("tb2_DIV") = 16 Then

                        str_update_sql = str_update_sql + ",J201207 =  " + ToSqlLiteral(rd1("tb2_J0012"))
                    End If

                    If rd1("tb2_DIV") = 17 Then

                        str_update_sql = str_update_sql + ",J201208 =  " + ToSqlLiteral(rd1("tb2_J0012"))
                    End If

                    If rd1("tb2_DIV") = 18 Then

                        str_update_sql = str_update_sql + ",J201209 =  " + ToSqlLiteral(rd1("tb2_J0012"))
                    End If

                    ' Group J2013 starts here, reading tb2_J0013. A DIV 16 row appends J201307 in
                    ' this block.
                    If rd1("tb2_DIV") = 10 Then

                        str_update_sql = str_update_sql + ",J201301 =  " + ToSqlLiteral(rd1("tb2_J0013"))
                    End If

                    If rd1("tb2_DIV") = 11 Then

                        str_update_sql = str_update_sql + ",J201302 =  " + ToSqlLiteral(rd1("tb2_J0013"))
                    End If

                    If rd1("tb2_DIV") = 12 Then

                        str_update_sql = str_update_sql + ",J201303 =  " + ToSqlLiteral(rd1("tb2_J0013"))
                    End If

                    If rd1("tb2_DIV") = 13 Then

                        str_update_sql = str_update_sql + ",J201304 =  " + ToSqlLiteral(rd1("tb2_J0013"))
                    End If

                    If rd1("tb2_DIV") = 14 Then

                        str_update_sql = str_update_sql + ",J201305 =  " + ToSqlLiteral(rd1("tb2_J0013"))
                    End If

                    If rd1("tb2_DIV") = 15 Then

                        str_update_sql = str_update_sql + ",J201306 =  " + ToSqlLiteral(rd1("tb2_J0013"))
                    End If

                    If rd1("tb2_DIV") = 16 Then

                        str_update_sql = str_update_sql + ",J201307 =  " + ToSqlLiteral(rd1("tb2_J0013"))
                    End If

                    If rd1("tb2_DIV") = 17 Then

                        str_update_sql = str_update_sql + ",J201308 =  " + ToSqlLiteral(rd1("tb2_J0013"))
                    End If

                    If rd1("tb2_DIV") = 18 Then

                        str_update_sql = str_update_sql + ",J201309 =  " + ToSqlLiteral(rd1("tb2_J0013"))
                    End If

                    ' Group J2014 starts here, reading tb2_J0014. A DIV 10 row appends J201401 in
                    ' this block.
                    If rd1("tb2_DIV") = 10 Then

                        str_update_sql = str_update_sql + ",J201401 =  " + ToSqlLiteral(rd1("tb2_J0014"))
                    End If

                    If rd1("tb2_DIV") = 11 Then

                        str_update_sql = str_update_sql + ",J201402 =  " + ToSqlLiteral(rd1("tb2_J0014"))
                    End If

                    If rd1("tb2_DIV") = 12 Then

                        str_update_sql = str_update_sql + ",J201403 =  " + ToSqlLiteral(rd1("tb2_J0014"))
                    End If

                    If rd1("tb2_DIV") = 13 Then

                        str_update_sql = str_update_sql + ",J201404 =  " + ToSqlLiteral(rd1("tb2_J0014"))
                    End If

                    If rd1("tb2_DIV") = 14 Then

                        str_update_sql = str_update_sql + ",J201405 =  " + ToSqlLiteral(rd1("tb2_J0014"))
                    End If

                    If rd1("tb2_DIV") = 15 Then

                        str_update_sql = str_update_sql + ",J201406 =  " + ToSqlLiteral(rd1("tb2_J0014"))
                    End If

                    If rd1("tb2_DIV") = 16 Then

                        str_update_sql = str_update_sql + ",J201407 =  " + ToSqlLiteral(rd1("tb2_J0014"))
                    End If

                    If rd1("tb2_DIV") = 17 Then

                        str_update_sql = str_update_sql + ",J201408 =  " + ToSqlLiteral(rd1("tb2_J0014"))
                    End If

                    If rd1("tb2_DIV") = 18 Then

                        str_update_sql = str_update_sql + ",J201409 =  " + ToSqlLiteral(rd1("tb2_J0014"))
                    End If

                    ' Group J2015 starts here, reading tb2_J0015. A DIV 17 row appends J201508 in
                    ' this block.
                    If rd1("tb2_DIV") = 10 Then

                        str_update_sql = str_update_sql + ",J201501 =  " + ToSqlLiteral(rd1("tb2_J0015"))
                    End If

                    If rd1("tb2_DIV") = 11 Then

                        str_update_sql = str_update_sql + ",J201502 =  " + ToSqlLiteral(rd1("tb2_J0015"))
                    End If

                    If rd1("tb2_DIV") = 12 Then

                        str_update_sql = str_update_sql + ",J201503 =  " + ToSqlLiteral(rd1("tb2_J0015"))
                    End If

                    If rd1("tb2_DIV") = 13 Then

                        str_update_sql = str_update_sql + ",J201504 =  " + ToSqlLiteral(rd1("tb2_J0015"))
                    End If

                    If rd1("tb2_DIV") = 14 Then

                        str_update_sql = str_update_sql + ",J201505 =  " + ToSqlLiteral(rd1("tb2_J0015"))
                    End If

                    If rd1("tb2_DIV") = 15 Then

                        str_update_sql = str_update_sql + ",J201506 =  " + ToSqlLiteral(rd1("tb2_J0015"))
                    End If

                    If rd1("tb2_DIV") = 16 Then

                        str_update_sql = str_update_sql + ",J201507 =  " + ToSqlLiteral(rd1("tb2_J0015"))
                    End If

                    If rd1("tb2_DIV") = 17 Then

                        str_update_sql = str_update_sql + ",J201508 =  " + ToSqlLiteral(rd1("tb2_J0015"))
                    End If

                    If rd1("tb2_DIV") = 18 Then

                        str_update_sql = str_update_sql + ",J201509 =  " + ToSqlLiteral(rd1("tb2_J0015"))
                    End If

                    ' Group J2016 starts here, reading tb2_J0016. A DIV 12 row appends J201603 in
                    ' this block.
                    If rd1("tb2_DIV") = 10 Then

                        str_update_sql = str_update_sql + ",J201601 =  " + ToSqlLiteral(rd1("tb2_J0016"))
                    End If

                    If rd1("tb2_DIV") = 11 Then

                        str_update_sql = str_update_sql + ",J201602 =  " + ToSqlLiteral(rd1("tb2_J0016"))
                    End If

                    If rd1("tb2_DIV") = 12 Then

                        str_update_sql = str_update_sql + ",J201603 =  " + ToSqlLiteral(rd1("tb2_J0016"))
                    End If

                    If rd1("tb2_DIV") = 13 Then

                        str_update_sql = str_update_sql + ",J201604 =  " + ToSqlLiteral(rd1("tb2_J0016"))
                    End If

                    If rd1("tb2_DIV") = 14 Then

                        str_update_sql = str_update_sql + ",J201605 =  " + ToSqlLiteral(rd1("tb2_J0016"))
                    End If

                    If rd1("tb2_DIV") = 15 Then

                        str_update_sql = str_update_sql + ",J201606 =  " + ToSqlLiteral(rd1("tb2_J0016"))
                    End If

                    If rd1("tb2_DIV") = 16 Then

                        str_update_sql = str_update_sql + ",J201607 =  " + ToSqlLiteral(rd1("tb2_J0016"))
                    End If

                    If rd1("tb2_DIV") = 17 Then

                        str_update_sql = str_update_sql + ",J201608 =  " + ToSqlLiteral(rd1("tb2_J0016"))
                    End If

                    If rd1("tb2_DIV") = 18 Then

                        str_update_sql = str_update_sql + ",J201609 =  " + ToSqlLiteral(rd1("tb2_J0016"))
                    End If

                    ' Group J2017 starts here, reading tb2_J0017. A DIV 14 row appends J201705 in
                    ' this block.
                    If rd1("tb2_DIV") = 10 Then

                        str_update_sql = str_update_sql + ",J201701 =  " + ToSqlLiteral(rd1("tb2_J0017"))
                    End If

                    If rd1("tb2_DIV") = 11 Then

                        str_update_sql = str_update_sql + ",J201702 =  " + ToSqlLiteral(rd1("tb2_J0017"))
                    End If

                    If rd1("tb2_DIV") = 12 Then

                        str_update_sql = str_update_sql + ",J201703 =  " + ToSqlLiteral(rd1("tb2_J0017"))
                    End If

                    If rd1("tb2_DIV") = 13 Then

                        str_update_sql = str_update_sql + ",J201704 =  " + ToSqlLiteral(rd1("tb2_J0017"))
                    End If

                    If rd1("tb2_DIV") = 14 Then

                        str_update_sql = str_update_sql + ",J201705 =  " + ToSqlLiteral(rd1("tb2_J0017"))
                    End If

                    If rd1("tb2_DIV") = 15 Then

                        str_update_sql = str_update_sql + ",J201706 =  " + ToSqlLiteral(rd1("tb2_J0017"))
                    End If

                    If rd1("tb2_DIV") = 16 Then

                        str_update_sql = str_update_sql + ",J201707 =  " + ToSqlLiteral(rd1("tb2_J0017"))
                    End If

                    If rd1("tb2_DIV") = 17 Then

                        str_update_sql = str_update_sql + ",J201708 =  " + ToSqlLiteral(rd1("tb2_J0017"))
                    End If

                    If rd1("tb2_DIV") = 18 Then

                        str_update_sql = str_update_sql + ",J201709 =  " + ToSqlLiteral(rd1("tb2_J0017"))
                    End If

                    ' Group J2018 starts here, reading tb2_J0018. A DIV 15 row appends J201806 in
                    ' this block.
                    If rd1("tb2_DIV") = 10 Then

                        str_update_sql = str_update_sql + ",J201801 =  " + ToSqlLiteral(rd1("tb2_J0018"))
                    End If

                    If rd1("tb2_DIV") = 11 Then

                        str_update_sql = str_update_sql + ",J201802 =  " + ToSqlLiteral(rd1("tb2_J0018"))
                    End If

                    If rd1("tb2_DIV") = 12 Then

                        str_update_sql = str_update_sql + ",J201803 =  " + ToSqlLiteral(rd1("tb2_J0018"))
                    End If

                    If rd1("tb2_DIV") = 13 Then

                        str_update_sql = str_update_sql + ",J201804 =  " + ToSqlLiteral(rd1("tb2_J0018"))
                    End If

                    If rd1("tb2_DIV") = 14 Then

                        str_update_sql = str_update_sql + ",J201805 =  " + ToSqlLiteral(rd1("tb2_J0018"))
                    End If

                    If rd1("tb2_DIV") = 15 Then

                        str_update_sql = str_update_sql + ",J201806 =  " + ToSqlLiteral(rd1("tb2_J0018"))
                    End If

                    If rd1("tb2_DIV") = 16 Then

                        str_update_sql = str_update_sql + ",J201807 =  " + ToSqlLiteral(rd1("tb2_J0018"))
                    End If

                    If rd1("tb2_DIV") = 17 Then

                        str_update_sql = str_update_sql + ",J201808 =  " + ToSqlLiteral(rd1("tb2_J0018"))
                    End If

                    If rd1("tb2_DIV") = 18 Then

                        str_update_sql = str_update_sql + ",J201809 =  " + ToSqlLiteral(rd1("tb2_J0018"))
                    End If

                    ' Group J2019 is the last group, reading tb2_J0019. After it, the SET list
                    ' holds exactly one assignment from each of the ten groups for the row's DIV.
                    If rd1("tb2_DIV") = 10 Then

                        str_update_sql = str_update_sql + ",J201901 =  " + ToSqlLiteral(rd1("tb2_J0019"))
                    End If

                    If rd1("tb2_DIV") = 11 Then

                        str_update_sql = str_update_sql + ",J201902 =  " + ToSqlLiteral(rd1("tb2_J0019"))
                    End If

                    If rd1("tb2_DIV") = 12 Then

                        str_update_sql = str_update_sql + ",J201903 =  " + ToSqlLiteral(rd1("tb2_J0019"))
                    End If

                    If rd1("tb2_DIV") = 13 Then

                        str_update_sql = str_update_sql + ",J201904 =  " + ToSqlLiteral(rd1("tb2_J0019"))
                    End If

                    If rd1("tb2_DIV") = 14 Then

                        str_update_sql = str_update_sql + ",J201905 =  " + ToSqlLiteral(rd1("tb2_J0019"))
                    End If

                    If rd1("tb2_DIV") = 15 Then

                        str_update_sql = str_update_sql + ",J201906 =  " + ToSqlLiteral(rd1("tb2_J0019"))
                    End If

                    If rd1("tb2_DIV") = 16 Then

                        str_update_sql = str_update_sql + ",J201907 =  " + ToSqlLiteral(rd1("tb2_J0019"))
                    End If

                    If rd1("tb2_DIV") = 17 Then

                        str_update_sql = str_update_sql + ",J201908 =  " + ToSqlLiteral(rd1("tb2_J0019"))
                    End If

                    If rd1("tb2_DIV") = 18 Then

                        str_update_sql = str_update_sql + ",J201909 =  " + ToSqlLiteral(rd1("tb2_J0019"))
                    End If

                    ' The key comes from the tb1 columns of the same row, so the UPDATE hits the
                    ' rows with the key the join matched. NENDO is quoted, while TCD and HCD are
                    ' written as bare numbers.
                    str_update_sql = str_update_sql + " where NENDO = '" & rd1("tb1_NENDO") & "' and TCD = " & rd1("tb1_TCD") & " and HCD = " & rd1("tb1_HCD") & ";"

                    ' Each row's UPDATE runs before the next row is read, while rd1 is still open
                    ' on the select.
                    db.ExecuteSql(str_update_sql, -1)

                End While
            End If

            ' Reached only when the select and every UPDATE have finished without error.
            rtn = True

        Catch ex As Exception
            ' The method name is added to the front of the message, and the original exception is
            ' kept as the inner exception. Callers can then see which method failed and the full
            ' cause.
            Throw New Exception("J07036FS6 " + ex.Message, ex)
        Finally
            ' Runs on both success and error, so the reader is released before any exception
            ' leaves the method.
            If rd1 IsNot Nothing Then
                ' Releases the reader only after every UPDATE has been sent. The updates run while
                ' the reader is open, so it must not be disposed inside the loop.
                rd1.Dispose()
            End If
        End Try

        ' Always True at this point, because the error path leaves by throwing.
        J07036FS6 = rtn

    End Function

End Class

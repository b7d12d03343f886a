' Copies the ten values J0010 to J0019 from each JISY08KF731 row whose DIV is 10 to 18 into one
' slot of the matching JISYFINP2 row, and DIV picks the slot. J070321FS6 first runs a joined
' SELECT, filtered by its g区分 argument and by the class fields gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and reads
' it through the reader returned by db.ExecuteSql2. For each row read, it builds one UPDATE keyed
' on NENDO, TCD and HCD and runs it with db.ExecuteSql while that reader is still open. db and
' both fields must be set before the call, and any failure inside the Try is rethrown with the
' method name in front of the message.
Imports System.Web
Imports System.Web.UI
Partial Public Class ClsPrtput
    ''' <summary>
    ''' Returns True whenever it returns normally, even when the join finds no rows, so a caller
    ''' never sees False: failures arrive as exceptions. g区分 must not be Nothing, because Replace is
    ''' called on it while the query is built, and that happens before the Try, so such an error
    ''' carries no method-name prefix.
    ''' </summary>
    Public Function J070321FS6(g区分 As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader.
        Dim drJS6 As Odbc.OdbcDataReader = Nothing
        ' Becomes True only after the loop has finished; the Catch always rethrows, so the initial
        ' False is never handed back.
        Dim bRtn As Boolean = False

        Dim strSQL As String
        Dim strSQL2 As String

        ' Every selected column gets a tb1_ or tb2_ alias, and the loop reads values only by those
        ' aliases; renaming an alias here means changing each drJS6(...) lookup that uses it.
        strSQL = "select "
        ' NENDO, TCD and HCD from tb1 form the key that is read back to build each UPDATE's WHERE
        ' clause.
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        ' tb1 columns are named J20, then a two-digit group from 10 to 19, then a two-digit slot
        ' from 01 to 15; the UPDATEs below write only slots 01 to 09 of each group.
        strSQL = strSQL & ",tb1.J201001 as tb1_J201001"
        strSQL = strSQL & ",tb1.J201002 as tb1_J201002"
        strSQL = strSQL & ",tb1.J201003 as tb1_J201003"
        strSQL = strSQL & ",tb1.J201004 as tb1_J201004"
        strSQL = strSQL & ",tb1.J201005 as tb1_J201005"
        strSQL = strSQL & ",tb1.J201006 as tb1_J201006"
        strSQL = strSQL & ",tb1.J201007 as tb1_J201007"
        strSQL = strSQL & ",tb1.J201008 as tb1_J201008"
        strSQL = strSQL & ",tb1.J201009 as tb1_J201009"
        strSQL = strSQL & ",tb1.J201010 as tb1_J201010"
        strSQL = strSQL & ",tb1.J201011 as tb1_J201011"
        strSQL = strSQL & ",tb1.J201012 as tb1_J201012"
        strSQL = strSQL & ",tb1.J201013 as tb1_J201013"
        strSQL = strSQL & ",tb1.J201014 as tb1_J201014"
        strSQL = strSQL & ",tb1.J201015 as tb1_J201015"
        strSQL = strSQL & ",tb1.J201101 as tb1_J201101"
        strSQL = strSQL & ",tb1.J201102 as tb1_J201102"
        strSQL = strSQL & ",tb1.J201103 as tb1_J201103"
        strSQL = strSQL & ",tb1.J201104 as tb1_J201104"
        strSQL = strSQL & ",tb1.J201105 as tb1_J201105"
        strSQL = strSQL & ",tb1.J201106 as tb1_J201106"
        strSQL = strSQL & ",tb1.J201107 as tb1_J201107"
        strSQL = strSQL & ",tb1.J201108 as tb1_J201108"
        strSQL = strSQL & ",tb1.J201109 as tb1_J201109"
        strSQL = strSQL & ",tb1.J201110 as tb1_J201110"
        strSQL = strSQL & ",tb1.J201111 as tb1_J201111"
        strSQL = strSQL & ",tb1.J201112 as tb1_J201112"
        strSQL = strSQL & ",tb1.J201113 as tb1_J201113"
        strSQL = strSQL & ",tb1.J201114 as tb1_J201114"
        strSQL = strSQL & ",tb1.J201115 as tb1_J201115"
        strSQL = strSQL & ",tb1.J201201 as tb1_J201201"
        strSQL = strSQL & ",tb1.J201202 as tb1_J201202"
        strSQL = strSQL & ",tb1.J201203 as tb1_J201203"
        strSQL = strSQL & ",tb1.J201204 as tb1_J201204"
        strSQL = strSQL & ",tb1.J201205 as tb1_J201205"
        strSQL = strSQL & ",tb1.J201206 as tb1_J201206"
        strSQL = strSQL & ",tb1.J201207 as tb1_J201207"
        strSQL = strSQL & ",tb1.J201208 as tb1_J201208"
        strSQL = strSQL & ",tb1.J201209 as tb1_J201209"
        strSQL = strSQL & ",tb1.J201210 as tb1_J201210"
        strSQL = strSQL & ",tb1.J201211 as tb1_J201211"
        strSQL = strSQL & ",tb1.J201212 as tb1_J201212"
        strSQL = strSQL & ",tb1.J201213 as tb1_J201213"
        strSQL = strSQL & ",tb1.J201214 as tb1_J201214"
        strSQL = strSQL & ",tb1.J201215 as tb1_J201215"
        strSQL = strSQL & ",tb1.J201301 as tb1_J201301"
        strSQL = strSQL & ",tb1.J201302 as tb1_J201302"
        strSQL = strSQL & ",tb1.J201303 as tb1_J201303"
        strSQL = strSQL & ",tb1.J201304 as tb1_J201304"
        strSQL = strSQL & ",tb1.J201305 as tb1_J201305"
        strSQL = strSQL & ",tb1.J201306 as tb1_J201306"
        strSQL = strSQL & ",tb1.J201307 as tb1_J201307"
        strSQL = strSQL & ",tb1.J201308 as tb1_J201308"
        strSQL = strSQL & ",tb1.J201309 as tb1_J201309"
        strSQL = strSQL & ",tb1.J201310 as tb1_J201310"
        strSQL = strSQL & ",tb1.J201311 as tb1_J201311"
        strSQL = strSQL & ",tb1.J201312 as tb1_J201312"
        strSQL = strSQL & ",tb1.J201313 as tb1_J201313"
        strSQL = strSQL & ",tb1.J201314 as tb1_J201314"
        strSQL = strSQL & ",tb1.J201315 as tb1_J201315"
        strSQL = strSQL & ",tb1.J201401 as tb1_J201401"
        strSQL = strSQL & ",tb1.J201402 as tb1_J201402"
        strSQL = strSQL & ",tb1.J201403 as tb1_J201403"
        strSQL = strSQL & ",tb1.J201404 as tb1_J201404"
        strSQL = strSQL & ",tb1.J201405 as tb1_J201405"
        strSQL = strSQL & ",tb1.J201406 as tb1_J201406"
        strSQL = strSQL & ",tb1.J201407 as tb1_J201407"
        strSQL = strSQL & ",tb1.J201408 as tb1_J201408"
        strSQL = strSQL & ",tb1.J201409 as tb1_J201409"
        strSQL = strSQL & ",tb1.J201410 as tb1_J201410"
        strSQL = strSQL & ",tb1.J201411 as tb1_J201411"
        strSQL = strSQL & ",tb1.J201412 as tb1_J201412"
        strSQL = strSQL & ",tb1.J201413 as tb1_J201413"
        strSQL = strSQL & ",tb1.J201414 as tb1_J201414"
        strSQL = strSQL & ",tb1.J201415 as tb1_J201415"
        strSQL = strSQL & ",tb1.J201501 as tb1_J201501"
        strSQL = strSQL & ",tb1.J201502 as tb1_J201502"
        strSQL = strSQL & ",tb1.J201503 as tb1_J201503"
        strSQL = strSQL & ",tb1.J201504 as tb1_J201504"
        strSQL = strSQL & ",tb1.J201505 as tb1_J201505"
        strSQL = strSQL & ",tb1.J201506 as tb1_J201506"
        strSQL = strSQL & ",tb1.J201507 as tb1_J201507"
        strSQL = strSQL & ",tb1.J201508 as tb1_J201508"
        strSQL = strSQL & ",tb1.J201509 as tb1_J201509"
        strSQL = strSQL & ",tb1.J201510 as tb1_J201510"
        strSQL = strSQL & ",tb1.J201511 as tb1_J201511"
        strSQL = strSQL & ",tb1.J201512 as tb1_J201512"
        strSQL = strSQL & ",tb1.J201513 as tb1_J201513"
        strSQL = strSQL & ",tb1.J201514 as tb1_J201514"
        strSQL = strSQL & ",tb1.J201515 as tb1_J201515"
        strSQL = strSQL & ",tb1.J201601 as tb1_J201601"
        strSQL = strSQL & ",tb1.J201602 as tb1_J201602"
        strSQL = strSQL & ",tb1.J201603 as tb1_J201603"
        strSQL = strSQL & ",tb1.J201604 as tb1_J201604"
        strSQL = strSQL & ",tb1.J201605 as tb1_J201605"
        strSQL = strSQL & ",tb1.J201606 as tb1_J201606"
        strSQL = strSQL & ",tb1.J201607 as tb1_J201607"
        strSQL = strSQL & ",tb1.J201608 as tb1_J201608"
        strSQL = strSQL & ",tb1.J201609 as tb1_J201609"
        strSQL = strSQL & ",tb1.J201610 as tb1_J201610"
        strSQL = strSQL & ",tb1.J201611 as tb1_J201611"
        strSQL = strSQL & ",tb1.J201612 as tb1_J201612"
        strSQL = strSQL & ",tb1.J201613 as tb1_J201613"
        strSQL = strSQL & ",tb1.J201614 as tb1_J201614"
        strSQL = strSQL & ",tb1.J201615 as tb1_J201615"
        strSQL = strSQL & ",tb1.J201701 as tb1_J201701"
        strSQL = strSQL & ",tb1.J201702 as tb1_J201702"
        strSQL = strSQL & ",tb1.J201703 as tb1_J201703"
        strSQL = strSQL & ",tb1.J201704 as tb1_J201704"
        strSQL = strSQL & ",tb1.J201705 as tb1_J201705"
        strSQL = strSQL & ",tb1.J201706 as tb1_J201706"
        strSQL = strSQL & ",tb1.J201707 as tb1_J201707"
        strSQL = strSQL & ",tb1.J201708 as tb1_J201708"
        strSQL = strSQL & ",tb1.J201709 as tb1_J201709"
        strSQL = strSQL & ",tb1.J201710 as tb1_J201710"
        strSQL = strSQL & ",tb1.J201711 as tb1_J201711"
        strSQL = strSQL & ",tb1.J201712 as tb1_J201712"
        strSQL = strSQL & ",tb1.J201713 as tb1_J201713"
        strSQL = strSQL & ",tb1.J201714 as tb1_J201714"
        strSQL = strSQL & ",tb1.J201715 as tb1_J201715"
        strSQL = strSQL & ",tb1.J201801 as tb1_J201801"
        strSQL = strSQL & ",tb1.J201802 as tb1_J201802"
        strSQL = strSQL & ",tb1.J201803 as tb1_J201803"
        strSQL = strSQL & ",tb1.J201804 as tb1_J201804"
        strSQL = strSQL & ",tb1.J201805 as tb1_J201805"
        strSQL = strSQL & ",tb1.J201806 as tb1_J201806"
        strSQL = strSQL & ",tb1.J201807 as tb1_J201807"
        strSQL = strSQL & ",tb1.J201808 as tb1_J201808"
        strSQL = strSQL & ",tb1.J201809 as tb1_J201809"
        strSQL = strSQL & ",tb1.J201810 as tb1_J201810"
        strSQL = strSQL & ",tb1.J201811 as tb1_J201811"
        strSQL = strSQL & ",tb1.J201812 as tb1_J201812"
        strSQL = strSQL & ",tb1.J201813 as tb1_J201813"
        strSQL = strSQL & ",tb1.J201814 as tb1_J201814"
        strSQL = strSQL & ",tb1.J201815 as tb1_J201815"
        strSQL = strSQL & ",tb1.J201901 as tb1_J201901"
        strSQL = strSQL & ",tb1.J201902 as tb1_J201902"
        strSQL = strSQL & ",tb1.J201903 as tb1_J201903"
        strSQL = strSQL & ",tb1.J201904 as tb1_J201904"
        strSQL = strSQL & ",tb1.J201905 as tb1_J201905"
        strSQL = strSQL & ",tb1.J201906 as tb1_J201906"
        strSQL = strSQL & ",tb1.J201907 as tb1_J201907"
        strSQL = strSQL & ",tb1.J201908 as tb1_J201908"
        strSQL = strSQL & ",tb1.J201909 as tb1_J201909"
        strSQL = strSQL & ",tb1.J201910 as tb1_J201910"
        strSQL = strSQL & ",tb1.J201911 as tb1_J201911"
        strSQL = strSQL & ",tb1.J201912 as tb1_J201912"
        strSQL = strSQL & ",tb1.J201913 as tb1_J201913"
        strSQL = strSQL & ",tb1.J201914 as tb1_J201914"
        strSQL = strSQL & ",tb1.J201915 as tb1_J201915"
        ' DIV chooses the slot that a row's values go into; J0010 to J0019 are the values copied,
        ' J0010 into group 10 and J0011 to J0019 into groups 11 to 19.
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0010 as tb2_J0010"
        strSQL = strSQL & ",tb2.J0011 as tb2_J0011"
        strSQL = strSQL & ",tb2.J0012 as tb2_J0012"
        strSQL = strSQL & ",tb2.J0013 as tb2_J0013"
        strSQL = strSQL & ",tb2.J0014 as tb2_J0014"
        strSQL = strSQL & ",tb2.J0015 as tb2_J0015"
        strSQL = strSQL & ",tb2.J0016 as tb2_J0016"
        strSQL = strSQL & ",tb2.J0017 as tb2_J0017"
        strSQL = strSQL & ",tb2.J0018 as tb2_J0018"
        strSQL = strSQL & ",tb2.J0019 as tb2_J0019"
        strSQL = strSQL & " from JISYFINP2 as tb1"
        ' The inner join keeps only tb1 rows that have a tb2 row with the same NENDO, TCD and HCD,
        ' so a tb1 row without a match is never updated; a tb1 row with several matches yields one
        ' result row, and one UPDATE, per match.
        strSQL = strSQL & " inner join JISY08KF731 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Each integer DIV from 10 to 18 matches exactly one branch in every block below, so each
        ' UPDATE sets exactly one column per group. Single quotes in g区分 are doubled so the value
        ' stays inside its string literal.
        strSQL = strSQL & " where tb2.DIV between 10 and 18 and tb2.KBN = '" & g区分.Replace("'", "''") & "'"
        ' gﾈﾝﾄﾞ is quoted with doubled quotes, but gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes in bare through ToString,
        ' so its text must already read as a numeric literal. Ordering by DIV runs the UPDATEs
        ' from slot 01 up to slot 09. Rows with the same DIV come back in no fixed order, so if
        ' two rows share a tb1 key and a DIV, whichever is read last wins.
        strSQL = strSQL & " and tb1.NENDO = '" & Strings.Replace(gﾈﾝﾄﾞ, "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The returned reader stays open through the whole loop, including while each UPDATE
            ' runs through db.ExecuteSql, and it is released only in Finally.
            drJS6 = db.ExecuteSql2(strSQL, -1)

            ' With no matching rows the loop is skipped and the method still reports True.
            If drJS6.HasRows Then
                While drJS6.Read()

                    ' Each row gets its own UPDATE text, rebuilt from scratch here so nothing
                    ' carries over from the previous row.
                    strSQL2 = "UPDATE JISYFINP2 SET "
                    ' Setting NENDO to its own value gives the SET list a first item with no
                    ' leading comma, so every later assignment can begin with a comma.
                    strSQL2 += " NENDO =  " & "'" + drJS6("tb1_NENDO").ToString.Replace("'", "''") + "'"
                    ' Worked example: DIV 13 maps to slot 13 − 9 = 04, so this block writes
                    ' J201004 from J0010, and the later blocks write J201104 from J0011 up to
                    ' J201904 from J0019. J0010 is the only copied value written as a quoted
                    ' string, so a null there becomes the empty string '' and not NULL.
                    If drJS6("tb2_DIV") = 10 Then
                        strSQL2 += ",J201001 =  " & "'" + drJS6("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' DIV is read from the reader as an Object and compared with each integer in
                    ' turn; all nine tests in a block are evaluated even after one has matched.
                    If drJS6("tb2_DIV") = 11 Then
                        strSQL2 += ",J201002 =  " & "'" + drJS6("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If drJS6("tb2_DIV") = 12 Then
                        strSQL2 += ",J201003 =  " & "'" + drJS6("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If drJS6("tb2_DIV") = 13 Then
                        strSQL2 += ",J201004 =  " & "'" + drJS6("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If drJS6("tb2_DIV") = 14 Then
                        strSQL2 += ",J201005 =  " & "'" + drJS6("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If drJS6("tb2_DIV") = 15 Then
                        strSQL2 += ",J201006 =  " & "'" + drJS6("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If drJS6("tb2_DIV") = 16 Then
                        strSQL2 += ",J201007 =  " & "'" + drJS6("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If drJS6("tb2_DIV") = 17 Then
                        strSQL2 += ",J201008 =  " & "'" + drJS6("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If drJS6("tb2_DIV") = 18 Then
                        strSQL2 += ",J201009 =  " & "'" + drJS6("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' nullPos marks where the unquoted assignments begin, so the NULL step after
                    ' the last block rewrites only that tail and leaves the quoted NENDO and J0010
                    ' assignments alone. For DIV 11 with J0012 null, the tail ",J201102 =
                    ' 7,J201202 =  ,J201302 =  3" gets a comma added at its end, the empty
                    ' ",J201202 =  ," becomes ",J201202 =  NULL,", and the added comma is trimmed
                    ' off again.
                    Dim nullPos As Integer = strSQL2.Length
                    ' From here on the values go in without quotes, so J0011 to J0019 must read as
                    ' SQL literals. A null source value turns into empty text, and that
                    ' assignment is given NULL before the WHERE clause is added.
                    If drJS6("tb2_DIV") = 10 Then
                        ' Group 11 columns take J0011, using the same DIV − 9 slot rule as the
                        ' quoted block above.
                        strSQL2 += ",J201101 =  " & drJS6("tb2_J0011").ToString
                    End If
                    If drJS6("tb2_DIV") = 11 Then
                        strSQL2 += ",J201102 =  " & drJS6("tb2_J0011").ToString
                    End If
                    If drJS6("tb2_DIV") = 12 Then
                        strSQL2 += ",J201103 =  " & drJS6("tb2_J0011").ToString
                    End If
                    If drJS6("tb2_DIV") = 13 Then
                        strSQL2 += ",J201104 =  " & drJS6("tb2_J0011").ToString
                    End If
                    If drJS6("tb2_DIV") = 14 Then
                        strSQL2 += ",J201105 =  " & drJS6("tb2_J0011").ToString
                    End If
                    If drJS6("tb2_DIV") = 15 Then
                        strSQL2 += ",J201106 =  " & drJS6("tb2_J0011").ToString
                    End If
                    If drJS6("tb2_DIV") = 16 Then
                        strSQL2 += ",J201107 =  " & drJS6("tb2_J0011").ToString
                    End If
                    If drJS6("tb2_DIV") = 17 Then
                        strSQL2 += ",J201108 =  " & drJS6("tb2_J0011").ToString
                    End If
                    If drJS6("tb2_DIV") = 18 Then
                        strSQL2 += ",J201109 =  " & drJS6("tb2_J0011").ToString
                    End If

                    ' Group 12 columns take J0012 in the same slot; each nine-branch block adds
                    ' exactly one assignment per row.
                    If drJS6("tb2_DIV") = 10 Then
                        strSQL2 += ",J201201 =  " & drJS6("tb2_J0012").ToString
                    End If
                    If drJS6("tb2_DIV") = 11 Then
                        strSQL2 += ",J201202 =  " & drJS6("tb2_J0012").ToString
                    End If
                    If drJS6("tb2_DIV") = 12 Then
                        strSQL2 += ",J201203 =  " & drJS6("tb2_J0012").ToString
                    End If
                    If drJS6("tb2_DIV") = 13 Then
                        strSQL2 += ",J201204 =  " & drJS6("tb2_J0012").ToString
                    End If
                    If drJS6("tb2_DIV") = 14 Then
                        strSQL2 += ",J201205 =  " & drJS6("tb2_J0012").ToString
                    End If
                    If drJS6("tb2_DIV") = 15 Then
                        strSQL2 += ",J201206 =  " & drJS6("tb2_J0012").ToString
                    End If
                    If drJS6("tb2_DIV") = 16 Then
                        strSQL2 += ",J201207 =  " & drJS6("tb2_J0012").ToString
                    End If
                    If drJS6("tb2_DIV") = 17 Then
                        strSQL2 += ",J201208 =  " & drJS6("tb2_J0012").ToString
                    End If
                    If drJS6("tb2_DIV") = 18 Then
                        strSQL2 += ",J201209 =  " & drJS6("tb2_J0012").ToString
                    End If

                    ' Group 13 columns take J0013; because the blocks append in the order 11
                    ' through 19, the SET list always names the groups in ascending order after
                    ' the J0010 assignment.
                    If drJS6("tb2_DIV") = 10 Then
                        strSQL2 += ",J201301 =  " & drJS6("tb2_J0013").ToString
                    End If
                    If drJS6("tb2_DIV") = 11 Then
                        strSQL2 += ",J201302 =  " & drJS6("tb2_J0013").ToString
                    End If
                    If drJS6("tb2_DIV") = 12 Then
                        strSQL2 += ",J201303 =  " & drJS6("tb2_J0013").ToString
                    End If
                    If drJS6("tb2_DIV") = 13 Then
                        strSQL2 += ",J201304 =  " & drJS6("tb2_J0013").ToString
                    End If
                    If drJS6("tb2_DIV") = 14 Then
                        strSQL2 += ",J201305 =  " & drJS6("tb2_J0013").ToString
                    End If
                    If drJS6("tb2_DIV") = 15 Then
                        strSQL2 += ",J201306 =  " & drJS6("tb2_J0013").ToString
                    End If
                    If drJS6("tb2_DIV") = 16 Then
                        strSQL2 += ",J201307 =  " & drJS6("tb2_J0013").ToString
                    End If
                    If drJS6("tb2_DIV") = 17 Then
                        strSQL2 += ",J201308 =  " & drJS6("tb2_J0013").ToString
                    End If
                    If drJS6("tb2_DIV") = 18 Then
                        strSQL2 += ",J201309 =  " & drJS6("tb2_J0013").ToString
                    End If

                    ' Group 14 columns take J0014 for the slot that DIV chose.
                    If drJS6("tb2_DIV") = 10 Then
                        strSQL2 += ",J201401 =  " & drJS6("tb2_J0014").ToString
                    End If
                    If drJS6("tb2_DIV") = 11 Then
                        strSQL2 += ",J201402 =  " & drJS6("tb2_J0014").ToString
                    End If
                    If drJS6("tb2_DIV") = 12 Then
                        strSQL2 += ",J201403 =  " & drJS6("tb2_J0014").ToString
                    End If
                    If drJS6("tb2_DIV") = 13 Then
                        strSQL2 += ",J201404 =  " & drJS6("tb2_J0014").ToString
                    End If
                    If drJS6("tb2_DIV") = 14 Then
                        strSQL2 += ",J201405 =  " & drJS6("tb2_J0014").ToString
                    End If
                    If drJS6("tb2_DIV") = 15 Then
                        strSQL2 += ",J201406 =  " & drJS6("tb2_J0014").ToString
                    End If
                    If drJS6("tb2_DIV") = 16 Then
                        strSQL2 += ",J201407 =  " & drJS6("tb2_J0014").ToString
                    End If
                    If drJS6("tb2_DIV") = 17 Then
                        strSQL2 += ",J201408 =  " & drJS6("tb2_J0014").ToString
                    End If
                    If drJS6("tb2_DIV") = 18 Then
                        strSQL2 += ",J201409 =  " & drJS6("tb2_J0014").ToString
                    End If

                    ' Group 15 columns take J0015; DIV 18 gives J201509, the highest slot any row
                    ' reaches, so slots 10 to 15 are read by the SELECT but never written by this
                    ' method.
                    If drJS6("tb2_DIV") = 10 Then
                        strSQL2 += ",J201501 =  " & drJS6("tb2_J0015").ToString
                    End If
                    If drJS6("tb2_DIV") = 11 Then
                        strSQL2 += ",J201502 =  " & drJS6("tb2_J0015").ToString
                    End If
                    If drJS6("tb2_DIV") = 12 Then
                        strSQL2 += ",J201503 =  " & drJS6("tb2_J0015").ToString
                    End If
                    If drJS6("tb2_DIV") = 13 Then
                        strSQL2 += ",J201504 =  " & drJS6("tb2_J0015").ToString
                    End If
                    If drJS6("tb2_DIV") = 14 Then
                        strSQL2 += ",J201505 =  " & drJS6("tb2_J0015").ToString
                    End If
                    If drJS6("tb2_DIV") = 15 Then
                        strSQL2 += ",J201506 =  " & drJS6("tb2_J0015").ToString
                    End If
                    If drJS6("tb2_DIV") = 16 Then
                        strSQL2 += ",J201507 =  " & drJS6("tb2_J0015").ToString
                    End If
                    If drJS6("tb2_DIV") = 17 Then
                        strSQL2 += ",J201508 =  " & drJS6("tb2_J0015").ToString
                    End If
                    If drJS6("tb2_DIV") = 18 Then
                        strSQL2 += ",J201509 =  " & drJS6("tb2_J0015").ToString
                    End If

                    ' Group 16 columns take J0016.
                    If drJS6("tb2_DIV") = 10 Then
                        strSQL2 += ",J201601 =  " & drJS6("tb2_J0016").ToString
                    End If
                    If drJS6("tb2_DIV") = 11 Then
                        strSQL2 += ",J201602 =  " & drJS6("tb2_J0016").ToString
                    End If
                    If drJS6("tb2_DIV") = 12 Then
                        strSQL2 += ",J201603 =  " & drJS6("tb2_J0016").ToString
                    End If
                    If drJS6("tb2_DIV") = 13 Then
                        strSQL2 += ",J201604 =  " & drJS6("tb2_J0016").ToString
                    End If
                    If drJS6("tb2_DIV") = 14 Then
                        strSQL2 += ",J201605 =  " & drJS6("tb2_J0016").ToString
                    End If
                    If drJS6("tb2_DIV") = 15 Then
                        strSQL2 += ",J201606 =  " & drJS6("tb2_J0016").ToString
                    End If
                    If drJS6("tb2_DIV") = 16 Then
                        strSQL2 += ",J201607 =  " & drJS6("tb2_J0016").ToString
                    End If
                    If drJS6("tb2_DIV") = 17 Then
                        strSQL2 += ",J201608 =  " & drJS6("tb2_J0016").ToString
                    End If
                    If drJS6("tb2_DIV") = 18 Then
                        strSQL2 += ",J201609 =  " & drJS6("tb2_J0016").ToString
                    End If

                    ' Group 17 columns take J0017.
                    If drJS6("tb2_DIV") = 10 Then
                        strSQL2 += ",J201701 =  " & drJS6("tb2_J0017").ToString
                    End If
                    If drJS6("tb2_DIV") = 11 Then
                        strSQL2 += ",J201702 =  " & drJS6("tb2_J0017").ToString
                    End If
                    If drJS6("tb2_DIV") = 12 Then
                        strSQL2 += ",J201703 =  " & drJS6("tb2_J0017").ToString
                    End If
                    If drJS6("tb2_DIV") = 13 Then
                        strSQL2 += ",J201704 =  " & drJS6("tb2_J0017").ToString
                    End If
                    If drJS6("tb2_DIV") = 14 Then
                        strSQL2 += ",J201705 =  " & drJS6("tb2_J0017").ToString
                    End If
                    If drJS6("tb2_DIV") = 15 Then
                        strSQL2 += ",J201706 =  " & drJS6("tb2_J0017").ToString
                    End If
                    If drJS6("tb2_DIV") = 16 Then
                        strSQL2 += ",J201707 =  " & drJS6("tb2_J0017").ToString
                    End If
                    If drJS6("tb2_DIV") = 17 Then
                        strSQL2 += ",J201708 =  " & drJS6("tb2_J0017").ToString
                    End If
                    If drJS6("tb2_DIV") = 18 Then
                        strSQL2 += ",J201709 =  " & drJS6("tb2_J0017").ToString
                    End If

                    ' Group 18 columns take J0018.
                    If drJS6("tb2_DIV") = 10 Then
                        strSQL2 += ",J201801 =  " & drJS6("tb2_J0018").ToString
                    End If
                    If drJS6("tb2_DIV") = 11 Then
                        strSQL2 += ",J201802 =  " & drJS6("tb2_J0018").ToString
                    End If
                    If drJS6("tb2_DIV") = 12 Then
                        strSQL2 += ",J201803 =  " & drJS6("tb2_J0018").ToString
                    End If
                    If drJS6("tb2_DIV") = 13 Then
                        strSQL2 += ",J201804 =  " & drJS6("tb2_J0018").ToString
                    End If
                    If drJS6("tb2_DIV") = 14 Then
                        strSQL2 += ",J201805 =  " & drJS6("tb2_J0018").ToString
                    End If
                    If drJS6("tb2_DIV") = 15 Then
                        strSQL2 += ",J201806 =  " & drJS6("tb2_J0018").ToString
                    End If
                    If drJS6("tb2_DIV") = 16 Then
                        strSQL2 += ",J201807 =  " & drJS6("tb2_J0018").ToString
                    End If
                    If drJS6("tb2_DIV") = 17 Then
                        strSQL2 += ",J201808 =  " & drJS6("tb2_J0018").ToString
                    End If
                    If drJS6("tb2_DIV") = 18 Then
                        strSQL2 += ",J201809 =  " & drJS6("tb2_J0018").ToString
                    End If

                    ' Group 19 columns take J0019, the last assignment. A null here leaves the
                    ' text ending in "=  " with no comma after it, which is why the NULL step adds
                    ' a comma before it replaces and then trims it again.
                    If drJS6("tb2_DIV") = 10 Then
                        strSQL2 += ",J201901 =  " & drJS6("tb2_J0019").ToString
                    End If
                    If drJS6("tb2_DIV") = 11 Then
                        strSQL2 += ",J201902 =  " & drJS6("tb2_J0019").ToString
                    End If
                    If drJS6("tb2_DIV") = 12 Then
                        strSQL2 += ",J201903 =  " & drJS6("tb2_J0019").ToString
                    End If
                    If drJS6("tb2_DIV") = 13 Then
                        strSQL2 += ",J201904 =  " & drJS6("tb2_J0019").ToString
                    End If
                    If drJS6("tb2_DIV") = 14 Then
                        strSQL2 += ",J201905 =  " & drJS6("tb2_J0019").ToString
                    End If
                    If drJS6("tb2_DIV") = 15 Then
                        strSQL2 += ",J201906 =  " & drJS6("tb2_J0019").ToString
                    End If
                    If drJS6("tb2_DIV") = 16 Then
                        strSQL2 += ",J201907 =  " & drJS6("tb2_J0019").ToString
                    End If
                    If drJS6("tb2_DIV") = 17 Then
                        strSQL2 += ",J201908 =  " & drJS6("tb2_J0019").ToString
                    End If
                    If drJS6("tb2_DIV") = 18 Then
                        strSQL2 += ",J201909 =  " & drJS6("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQL2 = strSQL2.Substring(0, nullPos) & (strSQL2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause reuses the tb1 key from the same result row, so each UPDATE
                    ' hits only the JISYFINP2 row that was joined. NENDO is quoted with doubled
                    ' quotes, while TCD and HCD are joined in bare, so their values must format as
                    ' numeric literals.
                    strSQL2 += " where NENDO = '" & drJS6("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & drJS6("tb1_TCD") & " and HCD = " & drJS6("tb1_HCD") & ";"

                    ' A failure in any one UPDATE ends the loop through the Catch; this method
                    ' opens no transaction, so UPDATEs that already ran for earlier rows are not
                    ' undone here.
                    db.ExecuteSql(strSQL2, -1)
                End While
            End If

            ' Reached only after the loop ends, so True means every selected row had its UPDATE
            ' run.
            bRtn = True
        Catch ex As Exception
            ' Keeps the original exception as InnerException and puts the method name in front of
            ' the message, so callers can tell which step failed.
            Throw New Exception("J070321FS6 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, so the reader is released even when an UPDATE
            ' throws partway through the loop.
            If drJS6 IsNot Nothing Then drJS6.Dispose()
        End Try

        Return bRtn
    End Function

End Class

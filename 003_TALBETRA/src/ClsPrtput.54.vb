' Copies values from JISY08F21E rows into the matching JISYFINP2 rows by issuing one UPDATE
' statement per joined row. J07024FS6 reads the two tables joined on NENDO, TCD and HCD, keeping
' only DIV 10 through 18 and the rows selected by gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. For each row it turns
' DIV into a two-digit column suffix and writes the ten source columns J0010 to J0019 into the
' target columns J2010nn to J2019nn carrying that suffix. Both the SELECT and each UPDATE are
' built as text and passed to db. The reader stays open while each update runs.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True on every normal exit, including when the join yields no rows. Any failure
    ''' leaves through the rethrown exception in the Catch block, so a False result never reaches
    ''' the caller. A DIV of 10 maps to suffix 01 and 18 maps to 09, so for DIV 13 the row gets
    ''' J201004, J201104 and so on through J201904.
    ''' </summary>
    Public Function J07024FS6() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader
        ' before a failure.
        Dim rc2 As OdbcDataReader = Nothing
        ' Becomes True only after the read loop has finished without an exception.
        Dim bln As Boolean = False

        Dim sql As String

        ' Every column gets an alias with a tb1_ or tb2_ prefix, because both tables carry NENDO,
        ' TCD and HCD. The loop looks fields up by these aliases, so renaming one here means
        ' changing every matching rc2(...) lookup below.
        sql = "select "
        ' The loop reads these three key values back to build the WHERE clause of each update.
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

        ' DIV chooses the target suffix, and J0010 to J0019 are the ten values copied for that
        ' suffix.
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

        ' Because this is an inner join, a JISYFINP2 row with no JISY08F21E row on all three keys
        ' is never updated.
        sql &= " from JISYFINP2 as tb1"
        sql &= " inner join JISY08F21E as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range matches the nine DIV values that the If chains below handle. A row outside it
        ' would produce an update that sets only NENDO.
        sql &= " where tb2.DIV between 10 and 18"
        ' gﾈﾝﾄﾞ is spliced in as a quoted literal and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as bare text. Ordering by DIV
        ' means updates for one key are issued in ascending suffix order.
        sql &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The result is held as an OdbcDataReader and is read forward only, one joined row per
            ' Read.
            rc2 = db.ExecuteSql2(sql, -1)

            ' With no rows the loop is skipped, and the function still reports True.
            If rc2.HasRows Then
                ' Each joined row yields exactly one UPDATE. Several JISY08F21E rows with
                ' different DIV values for the same key update the same JISYFINP2 row in turn,
                ' each filling its own suffix columns. Two rows with the same DIV write the same
                ' columns, so the one executed last wins.
                Do While rc2.Read

                    Dim strECått As String

                    ' The SET list opens by assigning NENDO its own value. This keeps the list
                    ' non-empty, so every later assignment can start with a comma.
                    strECått = "UPDATE JISYFINP2 SET "

                    '事業実績リレーションコード
                    strECått += " NENDO =  " & "'" + rc2("tb1_NENDO") + "'"

                    'IF文追加
                    If rc2("tb2_DIV") = 10 Then
                        ' J0010 is the only source written as a quoted text literal. Single quotes
                        ' are doubled so a value such as O'K becomes 'O''K' and stays inside the
                        ' literal. A DBNull here becomes '' rather than NULL, because this
                        ' assignment lies before nullPos.
                        strECått += ",J201001 =  " & "'" + rc2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If rc2("tb2_DIV") = 11 Then
                        strECått += ",J201002 =  " & "'" + rc2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If rc2("tb2_DIV") = 12 Then
                        strECått += ",J201003 =  " & "'" + rc2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If rc2("tb2_DIV") = 13 Then
                        strECått += ",J201004 =  " & "'" + rc2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If rc2("tb2_DIV") = 14 Then
                        strECått += ",J201005 =  " & "'" + rc2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If rc2("tb2_DIV") = 15 Then
                        strECått += ",J201006 =  " & "'" + rc2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If rc2("tb2_DIV") = 16 Then
                        strECått += ",J201007 =  " & "'" + rc2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If rc2("tb2_DIV") = 17 Then
                        strECått += ",J201008 =  " & "'" + rc2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If rc2("tb2_DIV") = 18 Then
                        strECått += ",J201009 =  " & "'" + rc2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If


                    ' nullPos marks where the quoted J0010 assignment ends, so the NULL
                    ' substitution after the chains only rewrites the unquoted assignments and
                    ' cannot alter J0010 text. Example for DIV 12 with J0011 null and J0019 null:
                    ' the tail reads ",J201103 =  ,J201203 =  5,...,J201903 =  ". Adding "," lets
                    ' the last one match "=  ," too, Replace turns both into "=  NULL,", and
                    ' TrimEnd drops the added comma. The pattern relies on every assignment being
                    ' written with exactly two spaces after the equals sign.
                    Dim nullPos As Integer = strECått.Length
                    ' The J0011 value goes to J201101 through J201109 according to DIV. Each chain
                    ' below repeats the same DIV-to-suffix mapping for its own source column.
                    If rc2("tb2_DIV") = 10 Then
                        ' The value is appended unquoted. DBNull converts to an empty string,
                        ' and that assignment is given NULL before the WHERE clause is added.
                        strECått &= ",J201101 =  " & "" & rc2("tb2_J0011").ToString
                    End If
                    If rc2("tb2_DIV") = 11 Then
                        strECått &= ",J201102 =  " & "" & rc2("tb2_J0011").ToString
                    End If
                    If rc2("tb2_DIV") = 12 Then
                        strECått &= ",J201103 =  " & "" & rc2("tb2_J0011").ToString
                    End If
                    If rc2("tb2_DIV") = 13 Then
                        strECått &= ",J201104 =  " & "" & rc2("tb2_J0011").ToString
                    End If
                    If rc2("tb2_DIV") = 14 Then
                        strECått &= ",J201105 =  " & "" & rc2("tb2_J0011").ToString
                    End If
                    If rc2("tb2_DIV") = 15 Then
                        strECått &= ",J201106 =  " & "" & rc2("tb2_J0011").ToString
                    End If
                    If rc2("tb2_DIV") = 16 Then
                        strECått &= ",J201107 =  " & "" & rc2("tb2_J0011").ToString
                    End If
                    If rc2("tb2_DIV") = 17 Then
                        strECått &= ",J201108 =  " & "" & rc2("tb2_J0011").ToString
                    End If
                    If rc2("tb2_DIV") = 18 Then
                        strECått &= ",J201109 =  " & "" & rc2("tb2_J0011").ToString
                    End If

                    ' DIV holds a single value, so at most one branch of each chain matches, and
                    ' each chain adds at most one assignment.
                    If rc2("tb2_DIV") = 10 Then
                        strECått &= ",J201201 =  " & "" & rc2("tb2_J0012").ToString
                    End If
                    If rc2("tb2_DIV") = 11 Then
                        strECått &= ",J201202 =  " & "" & rc2("tb2_J0012").ToString
                    End If
                    If rc2("tb2_DIV") = 12 Then
                        strECått &= ",J201203 =  " & "" & rc2("tb2_J0012").ToString
                    End If
                    If rc2("tb2_DIV") = 13 Then
                        strECått &= ",J201204 =  " & "" & rc2("tb2_J0012").ToString
                    End If
                    If rc2("tb2_DIV") = 14 Then
                        strECått &= ",J201205 =  " & "" & rc2("tb2_J0012").ToString
                    End If
                    If rc2("tb2_DIV") = 15 Then
                        strECått &= ",J201206 =  " & "" & rc2("tb2_J0012").ToString
                    End If
                    If rc2("tb2_DIV") = 16 Then
                        strECått &= ",J201207 =  " & "" & rc2("tb2_J0012").ToString
                    End If
                    If rc2("tb2_DIV") = 17 Then
                        strECått &= ",J201208 =  " & "" & rc2("tb2_J0012").ToString
                    End If
                    If rc2("tb2_DIV") = 18 Then
                        strECått &= ",J201209 =  " & "" & rc2("tb2_J0012").ToString
                    End If


                    ' J0013 fills the J2013 group; for DIV 18 it lands in J201309.
                    If rc2("tb2_DIV") = 10 Then
                        strECått &= ",J201301 =  " & "" & rc2("tb2_J0013").ToString
                    End If
                    If rc2("tb2_DIV") = 11 Then
                        strECått &= ",J201302 =  " & "" & rc2("tb2_J0013").ToString
                    End If
                    If rc2("tb2_DIV") = 12 Then
                        strECått &= ",J201303 =  " & "" & rc2("tb2_J0013").ToString
                    End If
                    If rc2("tb2_DIV") = 13 Then
                        strECått &= ",J201304 =  " & "" & rc2("tb2_J0013").ToString
                    End If
                    If rc2("tb2_DIV") = 14 Then
                        strECått &= ",J201305 =  " & "" & rc2("tb2_J0013").ToString
                    End If
                    If rc2("tb2_DIV") = 15 Then
                        strECått &= ",J201306 =  " & "" & rc2("tb2_J0013").ToString
                    End If
                    If rc2("tb2_DIV") = 16 Then
                        strECått &= ",J201307 =  " & "" & rc2("tb2_J0013").ToString
                    End If
                    If rc2("tb2_DIV") = 17 Then
                        strECått &= ",J201308 =  " & "" & rc2("tb2_J0013").ToString
                    End If
                    If rc2("tb2_DIV") = 18 Then
                        strECått &= ",J201309 =  " & "" & rc2("tb2_J0013").ToString
                    End If


                    ' J0014 fills the J2014 group with the same suffix as the chains above, so all
                    ' ten assignments in one statement share one suffix.
                    If rc2("tb2_DIV") = 10 Then
                        strECått &= ",J201401 =  " & "" & rc2("tb2_J0014").ToString
                    End If
                    If rc2("tb2_DIV") = 11 Then
                        strECått &= ",J201402 =  " & "" & rc2("tb2_J0014").ToString
                    End If
                    If rc2("tb2_DIV") = 12 Then
                        strECått &= ",J201403 =  " & "" & rc2("tb2_J0014").ToString
                    End If
                    If rc2("tb2_DIV") = 13 Then
                        strECått &= ",J201404 =  " & "" & rc2("tb2_J0014").ToString
                    End If
                    If rc2("tb2_DIV") = 14 Then
                        strECått &= ",J201405 =  " & "" & rc2("tb2_J0014").ToString
                    End If
                    If rc2("tb2_DIV") = 15 Then
                        strECått &= ",J201406 =  " & "" & rc2("tb2_J0014").ToString
                    End If
                    If rc2("tb2_DIV") = 16 Then
                        strECått &= ",J201407 =  " & "" & rc2("tb2_J0014").ToString
                    End If
                    If rc2("tb2_DIV") = 17 Then
                        strECått &= ",J201408 =  " & "" & rc2("tb2_J0014").ToString
                    End If
                    If rc2("tb2_DIV") = 18 Then
                        strECått &= ",J201409 =  " & "" & rc2("tb2_J0014").ToString
                    End If


                    ' J0015 goes into the J2015 group, written as the field's ToString text
                    ' without quotes.
                    If rc2("tb2_DIV") = 10 Then
                        strECått &= ",J201501 =  " & "" & rc2("tb2_J0015").ToString
                    End If
                    If rc2("tb2_DIV") = 11 Then
                        strECått &= ",J201502 =  " & "" & rc2("tb2_J0015").ToString
                    End If
                    If rc2("tb2_DIV") = 12 Then
                        strECått &= ",J201503 =  " & "" & rc2("tb2_J0015").ToString
                    End If
                    If rc2("tb2_DIV") = 13 Then
                        strECått &= ",J201504 =  " & "" & rc2("tb2_J0015").ToString
                    End If
                    If rc2("tb2_DIV") = 14 Then
                        strECått &= ",J201505 =  " & "" & rc2("tb2_J0015").ToString
                    End If
                    If rc2("tb2_DIV") = 15 Then
                        strECått &= ",J201506 =  " & "" & rc2("tb2_J0015").ToString
                    End If
                    If rc2("tb2_DIV") = 16 Then
                        strECått &= ",J201507 =  " & "" & rc2("tb2_J0015").ToString
                    End If
                    If rc2("tb2_DIV") = 17 Then
                        strECått &= ",J201508 =  " & "" & rc2("tb2_J0015").ToString
                    End If
                    If rc2("tb2_DIV") = 18 Then
                        strECått &= ",J201509 =  " & "" & rc2("tb2_J0015").ToString
                    End If


                    ' J0016 goes into the J2016 group; an empty result is later turned into NULL.
                    If rc2("tb2_DIV") = 10 Then
                        strECått &= ",J201601 =  " & "" & rc2("tb2_J0016").ToString
                    End If
                    If rc2("tb2_DIV") = 11 Then
                        strECått &= ",J201602 =  " & "" & rc2("tb2_J0016").ToString
                    End If
                    If rc2("tb2_DIV") = 12 Then
                        strECått &= ",J201603 =  " & "" & rc2("tb2_J0016").ToString
                    End If
                    If rc2("tb2_DIV") = 13 Then
                        strECått &= ",J201604 =  " & "" & rc2("tb2_J0016").ToString
                    End If
                    If rc2("tb2_DIV") = 14 Then
                        strECått &= ",J201605 =  " & "" & rc2("tb2_J0016").ToString
                    End If
                    If rc2("tb2_DIV") = 15 Then
                        strECått &= ",J201606 =  " & "" & rc2("tb2_J0016").ToString
                    End If
                    If rc2("tb2_DIV") = 16 Then
                        strECått &= ",J201607 =  " & "" & rc2("tb2_J0016").ToString
                    End If
                    If rc2("tb2_DIV") = 17 Then
                        strECått &= ",J201608 =  " & "" & rc2("tb2_J0016").ToString
                    End If
                    If rc2("tb2_DIV") = 18 Then
                        strECått &= ",J201609 =  " & "" & rc2("tb2_J0016").ToString
                    End If


                    ' J0017 goes into the J2017 group; for DIV 10 the target is J201701.
                    If rc2("tb2_DIV") = 10 Then
                        strECått &= ",J201701 =  " & "" & rc2("tb2_J0017").ToString
                    End If
                    If rc2("tb2_DIV") = 11 Then
                        strECått &= ",J201702 =  " & "" & rc2("tb2_J0017").ToString
                    End If
                    If rc2("tb2_DIV") = 12 Then
                        strECått &= ",J201703 =  " & "" & rc2("tb2_J0017").ToString
                    End If
                    If rc2("tb2_DIV") = 13 Then
                        strECått &= ",J201704 =  " & "" & rc2("tb2_J0017").ToString
                    End If
                    If rc2("tb2_DIV") = 14 Then
                        strECått &= ",J201705 =  " & "" & rc2("tb2_J0017").ToString
                    End If
                    If rc2("tb2_DIV") = 15 Then
                        strECått &= ",J201706 =  " & "" & rc2("tb2_J0017").ToString
                    End If
                    If rc2("tb2_DIV") = 16 Then
                        strECått &= ",J201707 =  " & "" & rc2("tb2_J0017").ToString
                    End If
                    If rc2("tb2_DIV") = 17 Then
                        strECått &= ",J201708 =  " & "" & rc2("tb2_J0017").ToString
                    End If
                    If rc2("tb2_DIV") = 18 Then
                        strECått &= ",J201709 =  " & "" & rc2("tb2_J0017").ToString
                    End If


                    ' J0018 goes into the J2018 group; for DIV 15 the target is J201806.
                    If rc2("tb2_DIV") = 10 Then
                        strECått &= ",J201801 =  " & "" & rc2("tb2_J0018").ToString
                    End If
                    If rc2("tb2_DIV") = 11 Then
                        strECått &= ",J201802 =  " & "" & rc2("tb2_J0018").ToString
                    End If
                    If rc2("tb2_DIV") = 12 Then
                        strECått &= ",J201803 =  " & "" & rc2("tb2_J0018").ToString
                    End If
                    If rc2("tb2_DIV") = 13 Then
                        strECått &= ",J201804 =  " & "" & rc2("tb2_J0018").ToString
                    End If
                    If rc2("tb2_DIV") = 14 Then
                        strECått &= ",J201805 =  " & "" & rc2("tb2_J0018").ToString
                    End If
                    If rc2("tb2_DIV") = 15 Then
                        strECått &= ",J201806 =  " & "" & rc2("tb2_J0018").ToString
                    End If
                    If rc2("tb2_DIV") = 16 Then
                        strECått &= ",J201807 =  " & "" & rc2("tb2_J0018").ToString
                    End If
                    If rc2("tb2_DIV") = 17 Then
                        strECått &= ",J201808 =  " & "" & rc2("tb2_J0018").ToString
                    End If
                    If rc2("tb2_DIV") = 18 Then
                        strECått &= ",J201809 =  " & "" & rc2("tb2_J0018").ToString
                    End If

                    ' J0019 writes the final assignment, which has no comma after it until the
                    ' substitution step appends one so an empty value here is matched as well.
                    If rc2("tb2_DIV") = 10 Then
                        strECått &= ",J201901 =  " & "" & rc2("tb2_J0019").ToString
                    End If
                    If rc2("tb2_DIV") = 11 Then
                        strECått &= ",J201902 =  " & "" & rc2("tb2_J0019").ToString
                    End If
                    If rc2("tb2_DIV") = 12 Then
                        strECått &= ",J201903 =  " & "" & rc2("tb2_J0019").ToString
                    End If
                    If rc2("tb2_DIV") = 13 Then
                        strECått &= ",J201904 =  " & "" & rc2("tb2_J0019").ToString
                    End If
                    If rc2("tb2_DIV") = 14 Then
                        strECått &= ",J201905 =  " & "" & rc2("tb2_J0019").ToString
                    End If
                    If rc2("tb2_DIV") = 15 Then
                        strECått &= ",J201906 =  " & "" & rc2("tb2_J0019").ToString
                    End If
                    If rc2("tb2_DIV") = 16 Then
                        strECått &= ",J201907 =  " & "" & rc2("tb2_J0019").ToString
                    End If
                    If rc2("tb2_DIV") = 17 Then
                        strECått &= ",J201908 =  " & "" & rc2("tb2_J0019").ToString
                    End If
                    If rc2("tb2_DIV") = 18 Then
                        strECått &= ",J201909 =  " & "" & rc2("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strECått = strECått.Substring(0, nullPos) & (strECått.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause reuses the tb1 key values of the same joined row, so the
                    ' update targets exactly the row the values were joined to. NENDO is quoted,
                    ' while TCD and HCD are bare.
                    strECått &= " where NENDO = " & "'" & rc2("tb1_NENDO") & "'"
                    ' TCD and HCD are concatenated as their text form, so the statement depends on
                    ' them holding values that read as plain SQL literals.
                    strECått &= " and TCD = " & rc2("tb1_TCD")
                    strECått &= " and HCD = " & rc2("tb1_HCD") & ";"

                    ' Runs while rc2 is still open on the SELECT, so each update reaches JISYFINP2
                    ' during the read of that same table.
                    Call db.ExecuteSql(strECått, -1)

                Loop
            End If

            ' Reached after the last row is read, or straight away when the join returned nothing.
            bln = True

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' InnerException. The Finally block still disposes the reader first.
            Throw New Exception("J07024FS6 " & ex.Message, ex)
        Finally
            '後処理
            If rc2 IsNot Nothing Then rc2.Dispose()
        End Try

        ' Always True here, because every failure path has already thrown.
        Return bln
    End Function

End Class

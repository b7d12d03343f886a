' Copies figures from JISY08F211 into the matching rows of JISYFINP2 for the year in gﾈﾝﾄﾞ and the
' TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J08032FS6 reads every joined row whose DIV is 10 through 16 through one
' reader from db.ExecuteSql2. For each row it builds and runs its own UPDATE through
' db.ExecuteSql, keyed on that row's NENDO, TCD and HCD, while the reader is still open. DIV
' chooses which position, 01 to 07, of the ten column families J2010xx to J2019xx receives the
' row's J0010 to J0019 values. Both global values must be set before the call, because they are
' the only filters on the source rows.
Partial Public Class ClsPrtput
#Region "変数"

#End Region

#Region "J08032"
    ''' <summary>
    ''' Returns True once every joined row has been written back, and also when the query finds no
    ''' rows. Any failure is rethrown instead of being turned into False, so a caller never actually
    ''' receives False from this method.
    ''' </summary>
    Public Function J08032FS6() As Boolean
        ' Declared outside the Try so the Finally block can dispose it. It stays Nothing if
        ' ExecuteSql2 throws before returning, and the IsNot Nothing check in Finally covers that
        ' case.
        Dim reader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Becomes True only after the whole read loop has finished without an exception.
        Dim sw As Boolean = False
        ' ****帳票印字（都府県毎） GRP=8（都府県計）　C=0
        Dim cmd As String = "select "
        ' The tb1 list names ten families, J2010 to J2019, each with positions 01 to 15. The
        ' update loop below writes only positions 01 to 07 of each family, and it reads back only
        ' the NENDO, TCD and HCD aliases.
        cmd = cmd & " tb1.NENDO as tb1_NENDO"
        cmd = cmd & ",tb1.TCD as tb1_TCD"
        cmd = cmd & ",tb1.HCD as tb1_HCD"
        cmd = cmd & ",tb1.J201001 as tb1_J201001"
        cmd = cmd & ",tb1.J201002 as tb1_J201002"
        cmd = cmd & ",tb1.J201003 as tb1_J201003"
        cmd = cmd & ",tb1.J201004 as tb1_J201004"
        cmd = cmd & ",tb1.J201005 as tb1_J201005"
        cmd = cmd & ",tb1.J201006 as tb1_J201006"
        cmd = cmd & ",tb1.J201007 as tb1_J201007"
        cmd = cmd & ",tb1.J201008 as tb1_J201008"
        cmd = cmd & ",tb1.J201009 as tb1_J201009"
        cmd = cmd & ",tb1.J201010 as tb1_J201010"
        cmd = cmd & ",tb1.J201011 as tb1_J201011"
        cmd = cmd & ",tb1.J201012 as tb1_J201012"
        cmd = cmd & ",tb1.J201013 as tb1_J201013"
        cmd = cmd & ",tb1.J201014 as tb1_J201014"
        cmd = cmd & ",tb1.J201015 as tb1_J201015"
        cmd = cmd & ",tb1.J201101 as tb1_J201101"
        cmd = cmd & ",tb1.J201102 as tb1_J201102"
        cmd = cmd & ",tb1.J201103 as tb1_J201103"
        cmd = cmd & ",tb1.J201104 as tb1_J201104"
        cmd = cmd & ",tb1.J201105 as tb1_J201105"
        cmd = cmd & ",tb1.J201106 as tb1_J201106"
        cmd = cmd & ",tb1.J201107 as tb1_J201107"
        cmd = cmd & ",tb1.J201108 as tb1_J201108"
        cmd = cmd & ",tb1.J201109 as tb1_J201109"
        cmd = cmd & ",tb1.J201110 as tb1_J201110"
        cmd = cmd & ",tb1.J201111 as tb1_J201111"
        cmd = cmd & ",tb1.J201112 as tb1_J201112"
        cmd = cmd & ",tb1.J201113 as tb1_J201113"
        cmd = cmd & ",tb1.J201114 as tb1_J201114"
        cmd = cmd & ",tb1.J201115 as tb1_J201115"
        cmd = cmd & ",tb1.J201201 as tb1_J201201"
        cmd = cmd & ",tb1.J201202 as tb1_J201202"
        cmd = cmd & ",tb1.J201203 as tb1_J201203"
        cmd = cmd & ",tb1.J201204 as tb1_J201204"
        cmd = cmd & ",tb1.J201205 as tb1_J201205"
        cmd = cmd & ",tb1.J201206 as tb1_J201206"
        cmd = cmd & ",tb1.J201207 as tb1_J201207"
        cmd = cmd & ",tb1.J201208 as tb1_J201208"
        cmd = cmd & ",tb1.J201209 as tb1_J201209"
        cmd = cmd & ",tb1.J201210 as tb1_J201210"
        cmd = cmd & ",tb1.J201211 as tb1_J201211"
        cmd = cmd & ",tb1.J201212 as tb1_J201212"
        cmd = cmd & ",tb1.J201213 as tb1_J201213"
        cmd = cmd & ",tb1.J201214 as tb1_J201214"
        cmd = cmd & ",tb1.J201215 as tb1_J201215"
        cmd = cmd & ",tb1.J201301 as tb1_J201301"
        cmd = cmd & ",tb1.J201302 as tb1_J201302"
        cmd = cmd & ",tb1.J201303 as tb1_J201303"
        cmd = cmd & ",tb1.J201304 as tb1_J201304"
        cmd = cmd & ",tb1.J201305 as tb1_J201305"
        cmd = cmd & ",tb1.J201306 as tb1_J201306"
        cmd = cmd & ",tb1.J201307 as tb1_J201307"
        cmd = cmd & ",tb1.J201308 as tb1_J201308"
        cmd = cmd & ",tb1.J201309 as tb1_J201309"
        cmd = cmd & ",tb1.J201310 as tb1_J201310"
        cmd = cmd & ",tb1.J201311 as tb1_J201311"
        cmd = cmd & ",tb1.J201312 as tb1_J201312"
        cmd = cmd & ",tb1.J201313 as tb1_J201313"
        cmd = cmd & ",tb1.J201314 as tb1_J201314"
        cmd = cmd & ",tb1.J201315 as tb1_J201315"
        cmd = cmd & ",tb1.J201401 as tb1_J201401"
        cmd = cmd & ",tb1.J201402 as tb1_J201402"
        cmd = cmd & ",tb1.J201403 as tb1_J201403"
        cmd = cmd & ",tb1.J201404 as tb1_J201404"
        cmd = cmd & ",tb1.J201405 as tb1_J201405"
        cmd = cmd & ",tb1.J201406 as tb1_J201406"
        cmd = cmd & ",tb1.J201407 as tb1_J201407"
        cmd = cmd & ",tb1.J201408 as tb1_J201408"
        cmd = cmd & ",tb1.J201409 as tb1_J201409"
        cmd = cmd & ",tb1.J201410 as tb1_J201410"
        cmd = cmd & ",tb1.J201411 as tb1_J201411"
        cmd = cmd & ",tb1.J201412 as tb1_J201412"
        cmd = cmd & ",tb1.J201413 as tb1_J201413"
        cmd = cmd & ",tb1.J201414 as tb1_J201414"
        cmd = cmd & ",tb1.J201415 as tb1_J201415"
        cmd = cmd & ",tb1.J201501 as tb1_J201501"
        cmd = cmd & ",tb1.J201502 as tb1_J201502"
        cmd = cmd & ",tb1.J201503 as tb1_J201503"
        cmd = cmd & ",tb1.J201504 as tb1_J201504"
        cmd = cmd & ",tb1.J201505 as tb1_J201505"
        cmd = cmd & ",tb1.J201506 as tb1_J201506"
        cmd = cmd & ",tb1.J201507 as tb1_J201507"
        cmd = cmd & ",tb1.J201508 as tb1_J201508"
        cmd = cmd & ",tb1.J201509 as tb1_J201509"
        cmd = cmd & ",tb1.J201510 as tb1_J201510"
        cmd = cmd & ",tb1.J201511 as tb1_J201511"
        cmd = cmd & ",tb1.J201512 as tb1_J201512"
        cmd = cmd & ",tb1.J201513 as tb1_J201513"
        cmd = cmd & ",tb1.J201514 as tb1_J201514"
        cmd = cmd & ",tb1.J201515 as tb1_J201515"
        cmd = cmd & ",tb1.J201601 as tb1_J201601"
        cmd = cmd & ",tb1.J201602 as tb1_J201602"
        cmd = cmd & ",tb1.J201603 as tb1_J201603"
        cmd = cmd & ",tb1.J201604 as tb1_J201604"
        cmd = cmd & ",tb1.J201605 as tb1_J201605"
        cmd = cmd & ",tb1.J201606 as tb1_J201606"
        cmd = cmd & ",tb1.J201607 as tb1_J201607"
        cmd = cmd & ",tb1.J201608 as tb1_J201608"
        cmd = cmd & ",tb1.J201609 as tb1_J201609"
        cmd = cmd & ",tb1.J201610 as tb1_J201610"
        cmd = cmd & ",tb1.J201611 as tb1_J201611"
        cmd = cmd & ",tb1.J201612 as tb1_J201612"
        cmd = cmd & ",tb1.J201613 as tb1_J201613"
        cmd = cmd & ",tb1.J201614 as tb1_J201614"
        cmd = cmd & ",tb1.J201615 as tb1_J201615"
        cmd = cmd & ",tb1.J201701 as tb1_J201701"
        cmd = cmd & ",tb1.J201702 as tb1_J201702"
        cmd = cmd & ",tb1.J201703 as tb1_J201703"
        cmd = cmd & ",tb1.J201704 as tb1_J201704"
        cmd = cmd & ",tb1.J201705 as tb1_J201705"
        cmd = cmd & ",tb1.J201706 as tb1_J201706"
        cmd = cmd & ",tb1.J201707 as tb1_J201707"
        cmd = cmd & ",tb1.J201708 as tb1_J201708"
        cmd = cmd & ",tb1.J201709 as tb1_J201709"
        cmd = cmd & ",tb1.J201710 as tb1_J201710"
        cmd = cmd & ",tb1.J201711 as tb1_J201711"
        cmd = cmd & ",tb1.J201712 as tb1_J201712"
        cmd = cmd & ",tb1.J201713 as tb1_J201713"
        cmd = cmd & ",tb1.J201714 as tb1_J201714"
        cmd = cmd & ",tb1.J201715 as tb1_J201715"
        cmd = cmd & ",tb1.J201801 as tb1_J201801"
        cmd = cmd & ",tb1.J201802 as tb1_J201802"
        cmd = cmd & ",tb1.J201803 as tb1_J201803"
        cmd = cmd & ",tb1.J201804 as tb1_J201804"
        cmd = cmd & ",tb1.J201805 as tb1_J201805"
        cmd = cmd & ",tb1.J201806 as tb1_J201806"
        cmd = cmd & ",tb1.J201807 as tb1_J201807"
        cmd = cmd & ",tb1.J201808 as tb1_J201808"
        cmd = cmd & ",tb1.J201809 as tb1_J201809"
        cmd = cmd & ",tb1.J201810 as tb1_J201810"
        cmd = cmd & ",tb1.J201811 as tb1_J201811"
        cmd = cmd & ",tb1.J201812 as tb1_J201812"
        cmd = cmd & ",tb1.J201813 as tb1_J201813"
        cmd = cmd & ",tb1.J201814 as tb1_J201814"
        cmd = cmd & ",tb1.J201815 as tb1_J201815"
        cmd = cmd & ",tb1.J201901 as tb1_J201901"
        cmd = cmd & ",tb1.J201902 as tb1_J201902"
        cmd = cmd & ",tb1.J201903 as tb1_J201903"
        cmd = cmd & ",tb1.J201904 as tb1_J201904"
        cmd = cmd & ",tb1.J201905 as tb1_J201905"
        cmd = cmd & ",tb1.J201906 as tb1_J201906"
        cmd = cmd & ",tb1.J201907 as tb1_J201907"
        cmd = cmd & ",tb1.J201908 as tb1_J201908"
        cmd = cmd & ",tb1.J201909 as tb1_J201909"
        cmd = cmd & ",tb1.J201910 as tb1_J201910"
        cmd = cmd & ",tb1.J201911 as tb1_J201911"
        cmd = cmd & ",tb1.J201912 as tb1_J201912"
        cmd = cmd & ",tb1.J201913 as tb1_J201913"
        cmd = cmd & ",tb1.J201914 as tb1_J201914"
        cmd = cmd & ",tb1.J201915 as tb1_J201915"

        ' tb2 supplies DIV, which selects the target position, and J0010 to J0019, which map
        ' family by family: J0010 goes into J2010xx, J0011 into J2011xx, and so on up to J0019
        ' into J2019xx.
        cmd = cmd & ",tb2.DIV as tb2_DIV"
        cmd = cmd & ",tb2.J0010 as tb2_J0010"
        cmd = cmd & ",tb2.J0011 as tb2_J0011"
        cmd = cmd & ",tb2.J0012 as tb2_J0012"
        cmd = cmd & ",tb2.J0013 as tb2_J0013"
        cmd = cmd & ",tb2.J0014 as tb2_J0014"
        cmd = cmd & ",tb2.J0015 as tb2_J0015"
        cmd = cmd & ",tb2.J0016 as tb2_J0016"
        cmd = cmd & ",tb2.J0017 as tb2_J0017"
        cmd = cmd & ",tb2.J0018 as tb2_J0018"
        cmd = cmd & ",tb2.J0019 as tb2_J0019"

        ' The tb1_ and tb2_ prefixes on every alias keep the same-named key columns of the two
        ' tables apart, so the loop can read tb1_NENDO and tb2_DIV without ambiguity.
        cmd = cmd & " from JISYFINP2 as tb1"
        ' The inner join pairs each tb2 row with the tb1 rows that share its NENDO, TCD and HCD. A
        ' tb2 row with no partner in JISYFINP2 is dropped here, so no UPDATE is ever attempted for
        ' it.
        cmd = cmd & " inner join JISY08F211 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Limiting DIV to 10–16 guarantees that exactly one of the seven If branches fires in
        ' every group below. Each DIV maps to position DIV − 9, so 10 goes to 01, 13 to 04 and 16
        ' to 07.
        cmd = cmd & " where tb2.DIV between 10 and 16"
        ' NENDO is compared as quoted text and TCD as a bare number rendered by ToString. Ordering
        ' by DIV makes the updates run in ascending DIV order. Each DIV writes its own set of
        ' columns.
        cmd = cmd & " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "'" & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try

            ' The reader stays open for the whole loop, and each iteration issues its UPDATE
            ' through db.ExecuteSql while this reader is still positioned on the current row.
            reader = db.ExecuteSql2(cmd, -1)
            ' With no matching rows the loop is skipped entirely, but sw is still set to True
            ' below, so an empty result counts as success.
            If reader.HasRows Then
                Do While reader.Read
                    ' Each row starts a fresh statement, so assignments from one DIV never carry
                    ' over into the next row's UPDATE.
                    Dim cmd2 As String = "UPDATE JISYFINP2 SET "
                    ' Setting NENDO to the value it already has changes nothing. It gives the SET
                    ' list a first item without a leading comma, so every later assignment can
                    ' begin with ',' and still form valid SQL.
                    cmd2 += " NENDO =  " & "'" + reader("tb1_NENDO") + "'"
                    ' J0010 is written as a quoted string with single quotes doubled, so O'B
                    ' becomes 'O''B'. An empty or NULL source yields '' rather than NULL, because
                    ' this text sits before nullPos and is left alone by the NULL rewrite.
                    If reader("tb2_DIV") = 10 Then
                        cmd2 += ",J201001 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 11 Then
                        cmd2 += ",J201002 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 12 Then
                        cmd2 += ",J201003 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 13 Then
                        cmd2 += ",J201004 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 14 Then
                        cmd2 += ",J201005 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 15 Then
                        cmd2 += ",J201006 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 16 Then
                        cmd2 += ",J201007 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' nullPos marks where the unquoted assignments begin. The NULL rewrite applies
                    ' only from here on, so a quoted J2010xx value that happens to contain '=  ,'
                    ' is never altered.
                    Dim nullPos As Integer = cmd2.Length
                    ' J0011 to J0019 are inserted unquoted as their ToString text. For example,
                    ' DIV 13 with J0011 = 250 appends ',J201104 =  250'.
                    If reader("tb2_DIV") = 10 Then
                        cmd2 = cmd2 + ",J201101 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        cmd2 = cmd2 + ",J201102 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        cmd2 = cmd2 + ",J201103 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        cmd2 = cmd2 + ",J201104 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        cmd2 = cmd2 + ",J201105 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        cmd2 = cmd2 + ",J201106 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        cmd2 = cmd2 + ",J201107 =  " + reader("tb2_J0011").ToString
                    End If

                    ' Same pattern for J0012 into J2012xx. Because DIV matches exactly one branch,
                    ' each group adds exactly one assignment per row.
                    If reader("tb2_DIV") = 10 Then
                        cmd2 = cmd2 + ",J201201 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        cmd2 = cmd2 + ",J201202 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        cmd2 = cmd2 + ",J201203 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        cmd2 = cmd2 + ",J201204 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        cmd2 = cmd2 + ",J201205 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        cmd2 = cmd2 + ",J201206 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        cmd2 = cmd2 + ",J201207 =  " + reader("tb2_J0012").ToString
                    End If

                    ' J0013 goes into J2013xx at position DIV − 9, for example J201303 when DIV is
                    ' 12.
                    If reader("tb2_DIV") = 10 Then
                        cmd2 = cmd2 + ",J201301 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        cmd2 = cmd2 + ",J201302 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        cmd2 = cmd2 + ",J201303 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        cmd2 = cmd2 + ",J201304 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        cmd2 = cmd2 + ",J201305 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        cmd2 = cmd2 + ",J201306 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        cmd2 = cmd2 + ",J201307 =  " + reader("tb2_J0013").ToString
                    End If

                    ' J0014 goes into J2014xx. The two spaces after '=' must stay exactly as
                    ' written, because the NULL rewrite matches the literal '=  ,'.
                    If reader("tb2_DIV") = 10 Then
                        cmd2 = cmd2 + ",J201401 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        cmd2 = cmd2 + ",J201402 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        cmd2 = cmd2 + ",J201403 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        cmd2 = cmd2 + ",J201404 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        cmd2 = cmd2 + ",J201405 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        cmd2 = cmd2 + ",J201406 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        cmd2 = cmd2 + ",J201407 =  " + reader("tb2_J0014").ToString
                    End If
                    ' J0015 goes into J2015xx at the same position as every other group in this
                    ' row.
                    If reader("tb2_DIV") = 10 Then
                        cmd2 = cmd2 + ",J201501 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        cmd2 = cmd2 + ",J201502 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        cmd2 = cmd2 + ",J201503 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        cmd2 = cmd2 + ",J201504 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        cmd2 = cmd2 + ",J201505 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        cmd2 = cmd2 + ",J201506 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        cmd2 = cmd2 + ",J201507 =  " + reader("tb2_J0015").ToString
                    End If

                    ' J0016 goes into J2016xx, for example J201607 when DIV is 16.
                    If reader("tb2_DIV") = 10 Then
                        cmd2 = cmd2 + ",J201601 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        cmd2 = cmd2 + ",J201602 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        cmd2 = cmd2 + ",J201603 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        cmd2 = cmd2 + ",J201604 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        cmd2 = cmd2 + ",J201605 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        cmd2 = cmd2 + ",J201606 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        cmd2 = cmd2 + ",J201607 =  " + reader("tb2_J0016").ToString
                    End If

                    ' J0017 goes into J2017xx at position DIV − 9.
                    If reader("tb2_DIV") = 10 Then
                        cmd2 = cmd2 + ",J201701 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        cmd2 = cmd2 + ",J201702 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        cmd2 = cmd2 + ",J201703 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        cmd2 = cmd2 + ",J201704 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        cmd2 = cmd2 + ",J201705 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        cmd2 = cmd2 + ",J201706 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        cmd2 = cmd2 + ",J201707 =  " + reader("tb2_J0017").ToString
                    End If

                    ' J0018 goes into J2018xx, for example J201801 when DIV is 10.
                    If reader("tb2_DIV") = 10 Then
                        cmd2 = cmd2 + ",J201801 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        cmd2 = cmd2 + ",J201802 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        cmd2 = cmd2 + ",J201803 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        cmd2 = cmd2 + ",J201804 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        cmd2 = cmd2 + ",J201805 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        cmd2 = cmd2 + ",J201806 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        cmd2 = cmd2 + ",J201807 =  " + reader("tb2_J0018").ToString
                    End If

                    ' J0019 goes into J2019xx, completing the SET list: NENDO plus ten
                    ' assignments, all at one position. The numeric tail then goes through the
                    ' NULL rewrite. For example, the tail ',J201103 =  5,J201203 =  ' gets a ','
                    ' appended, its '=  ,' becomes '=  NULL,', and TrimEnd drops the extra comma,
                    ' giving ',J201103 =  5,J201203 =  NULL'.
                    If reader("tb2_DIV") = 10 Then
                        cmd2 = cmd2 + ",J201901 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 11 Then
                        cmd2 = cmd2 + ",J201902 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 12 Then
                        cmd2 = cmd2 + ",J201903 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 13 Then
                        cmd2 = cmd2 + ",J201904 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 14 Then
                        cmd2 = cmd2 + ",J201905 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 15 Then
                        cmd2 = cmd2 + ",J201906 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 16 Then
                        cmd2 = cmd2 + ",J201907 =  " + reader("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    cmd2 = cmd2.Substring(0, nullPos) & (cmd2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the tb1 keys of the current row: NENDO is quoted,
                    ' while TCD and HCD are unquoted, matching how the SELECT treats them. This
                    ' targets the JISYFINP2 row that the join paired with this tb2 row.
                    cmd2 += " where NENDO = " & "'" & reader("tb1_NENDO") & "'" & " and TCD = " & reader("tb1_TCD") & " and HCD = " & reader("tb1_HCD") & ";"
                    ' Each UPDATE runs immediately, one per source row. The shown code opens no
                    ' transaction, so if a later row fails, the updates already executed are not
                    ' rolled back here.
                    db.ExecuteSql(cmd2, -1)
                Loop
            End If


            ' Reached only after the loop has consumed every row, or when there were none.
            sw = True

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' InnerException. The Finally block still runs before this exception leaves the
            ' method.
            Throw New Exception("J08032FS6 " + ex.Message, ex)
        Finally
            ' Runs on both success and failure, releasing the reader whether the loop finished or
            ' an update threw midway.
            If reader IsNot Nothing Then reader.Dispose()
        End Try

        ' Only reached when no exception escaped the Try, so the value returned here is always
        ' True.
        Return sw

    End Function
#End Region


End Class

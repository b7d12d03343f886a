' Copies per-division values from JISY08F21A into matching JISYFINP2 records for the current gﾈﾝﾄﾞ
' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, through the single method J07025FS6. The method reads the joined rows of the
' two tables through db.ExecuteSql2. For each row it builds one UPDATE whose target columns depend
' on that row's DIV value. It runs each UPDATE through db.ExecuteSql straight away, while the
' reader is still open. The reader is disposed in a Finally block, and any failure is rethrown
' with the method name prepended to its message.
Partial Public Class ClsPrtput
    ''' <summary>
    ''' Returns True once every joined row has been turned into an UPDATE and executed, and also
    ''' when the query finds no rows at all. Any failure leaves through the rethrow in the Catch
    ''' block, so a caller gets either True or an exception and never the initial False. Every
    ''' statement is built by string concatenation: text values go through QuoteSqlText, and numeric
    ''' values are inserted as their ToString form.
    ''' </summary>
    Public Function J07025FS6() As Boolean
        Dim ODR As Odbc.OdbcDataReader = Nothing
        ' The result flag. It starts False and becomes True only after the whole read-and-update
        ' loop has finished without throwing.
        Dim iﾅﾝｶｲｶ As Boolean = False
        Dim strSQL As String
        Dim strSQL2 As String

        ' Builds a select over the joined key rows. The columns that matter for the updates below
        ' are the tb1 keys and tb2's DIV and J0010–J0019. Every column gets a tb1_ or tb2_ alias,
        ' which is how the loop addresses them through ODR(...).
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J201001 as tb1_J201001"
        strSQL &= ",tb1.J201002 as tb1_J201002"
        strSQL &= ",tb1.J201003 as tb1_J201003"
        strSQL &= ",tb1.J201004 as tb1_J201004"
        strSQL &= ",tb1.J201005 as tb1_J201005"
        strSQL &= ",tb1.J201006 as tb1_J201006"
        strSQL &= ",tb1.J201007 as tb1_J201007"
        strSQL &= ",tb1.J201008 as tb1_J201008"
        strSQL &= ",tb1.J201009 as tb1_J201009"
        strSQL &= ",tb1.J201010 as tb1_J201010"
        strSQL &= ",tb1.J201011 as tb1_J201011"
        strSQL &= ",tb1.J201012 as tb1_J201012"
        strSQL &= ",tb1.J201013 as tb1_J201013"
        strSQL &= ",tb1.J201014 as tb1_J201014"
        strSQL &= ",tb1.J201015 as tb1_J201015"
        strSQL &= ",tb1.J201101 as tb1_J201101"
        strSQL &= ",tb1.J201102 as tb1_J201102"
        strSQL &= ",tb1.J201103 as tb1_J201103"
        strSQL &= ",tb1.J201104 as tb1_J201104"
        strSQL &= ",tb1.J201105 as tb1_J201105"
        strSQL &= ",tb1.J201106 as tb1_J201106"
        strSQL &= ",tb1.J201107 as tb1_J201107"
        strSQL &= ",tb1.J201108 as tb1_J201108"
        strSQL &= ",tb1.J201109 as tb1_J201109"
        strSQL &= ",tb1.J201110 as tb1_J201110"
        strSQL &= ",tb1.J201111 as tb1_J201111"
        strSQL &= ",tb1.J201112 as tb1_J201112"
        strSQL &= ",tb1.J201113 as tb1_J201113"
        strSQL &= ",tb1.J201114 as tb1_J201114"
        strSQL &= ",tb1.J201115 as tb1_J201115"
        strSQL &= ",tb1.J201201 as tb1_J201201"
        strSQL &= ",tb1.J201202 as tb1_J201202"
        strSQL &= ",tb1.J201203 as tb1_J201203"
        strSQL &= ",tb1.J201204 as tb1_J201204"
        strSQL &= ",tb1.J201205 as tb1_J201205"
        strSQL &= ",tb1.J201206 as tb1_J201206"
        strSQL &= ",tb1.J201207 as tb1_J201207"
        strSQL &= ",tb1.J201208 as tb1_J201208"
        strSQL &= ",tb1.J201209 as tb1_J201209"
        strSQL &= ",tb1.J201210 as tb1_J201210"
        strSQL &= ",tb1.J201211 as tb1_J201211"
        strSQL &= ",tb1.J201212 as tb1_J201212"
        strSQL &= ",tb1.J201213 as tb1_J201213"
        strSQL &= ",tb1.J201214 as tb1_J201214"
        strSQL &= ",tb1.J201215 as tb1_J201215"
        strSQL &= ",tb1.J201301 as tb1_J201301"
        strSQL &= ",tb1.J201302 as tb1_J201302"
        strSQL &= ",tb1.J201303 as tb1_J201303"
        strSQL &= ",tb1.J201304 as tb1_J201304"
        strSQL &= ",tb1.J201305 as tb1_J201305"
        strSQL &= ",tb1.J201306 as tb1_J201306"
        strSQL &= ",tb1.J201307 as tb1_J201307"
        strSQL &= ",tb1.J201308 as tb1_J201308"
        strSQL &= ",tb1.J201309 as tb1_J201309"
        strSQL &= ",tb1.J201310 as tb1_J201310"
        strSQL &= ",tb1.J201311 as tb1_J201311"
        strSQL &= ",tb1.J201312 as tb1_J201312"
        strSQL &= ",tb1.J201313 as tb1_J201313"
        strSQL &= ",tb1.J201314 as tb1_J201314"
        strSQL &= ",tb1.J201315 as tb1_J201315"
        strSQL &= ",tb1.J201401 as tb1_J201401"
        strSQL &= ",tb1.J201402 as tb1_J201402"
        strSQL &= ",tb1.J201403 as tb1_J201403"
        strSQL &= ",tb1.J201404 as tb1_J201404"
        strSQL &= ",tb1.J201405 as tb1_J201405"
        strSQL &= ",tb1.J201406 as tb1_J201406"
        strSQL &= ",tb1.J201407 as tb1_J201407"
        strSQL &= ",tb1.J201408 as tb1_J201408"
        strSQL &= ",tb1.J201409 as tb1_J201409"
        strSQL &= ",tb1.J201410 as tb1_J201410"
        strSQL &= ",tb1.J201411 as tb1_J201411"
        strSQL &= ",tb1.J201412 as tb1_J201412"
        strSQL &= ",tb1.J201413 as tb1_J201413"
        strSQL &= ",tb1.J201414 as tb1_J201414"
        strSQL &= ",tb1.J201415 as tb1_J201415"
        strSQL &= ",tb1.J201501 as tb1_J201501"
        strSQL &= ",tb1.J201502 as tb1_J201502"
        strSQL &= ",tb1.J201503 as tb1_J201503"
        strSQL &= ",tb1.J201504 as tb1_J201504"
        strSQL &= ",tb1.J201505 as tb1_J201505"
        strSQL &= ",tb1.J201506 as tb1_J201506"
        strSQL &= ",tb1.J201507 as tb1_J201507"
        strSQL &= ",tb1.J201508 as tb1_J201508"
        strSQL &= ",tb1.J201509 as tb1_J201509"
        strSQL &= ",tb1.J201510 as tb1_J201510"
        strSQL &= ",tb1.J201511 as tb1_J201511"
        strSQL &= ",tb1.J201512 as tb1_J201512"
        strSQL &= ",tb1.J201513 as tb1_J201513"
        strSQL &= ",tb1.J201514 as tb1_J201514"
        strSQL &= ",tb1.J201515 as tb1_J201515"
        strSQL &= ",tb1.J201601 as tb1_J201601"
        strSQL &= ",tb1.J201602 as tb1_J201602"
        strSQL &= ",tb1.J201603 as tb1_J201603"
        strSQL &= ",tb1.J201604 as tb1_J201604"
        strSQL &= ",tb1.J201605 as tb1_J201605"
        strSQL &= ",tb1.J201606 as tb1_J201606"
        strSQL &= ",tb1.J201607 as tb1_J201607"
        strSQL &= ",tb1.J201608 as tb1_J201608"
        strSQL &= ",tb1.J201609 as tb1_J201609"
        strSQL &= ",tb1.J201610 as tb1_J201610"
        strSQL &= ",tb1.J201611 as tb1_J201611"
        strSQL &= ",tb1.J201612 as tb1_J201612"
        strSQL &= ",tb1.J201613 as tb1_J201613"
        strSQL &= ",tb1.J201614 as tb1_J201614"
        strSQL &= ",tb1.J201615 as tb1_J201615"
        strSQL &= ",tb1.J201701 as tb1_J201701"
        strSQL &= ",tb1.J201702 as tb1_J201702"
        strSQL &= ",tb1.J201703 as tb1_J201703"
        strSQL &= ",tb1.J201704 as tb1_J201704"
        strSQL &= ",tb1.J201705 as tb1_J201705"
        strSQL &= ",tb1.J201706 as tb1_J201706"
        strSQL &= ",tb1.J201707 as tb1_J201707"
        strSQL &= ",tb1.J201708 as tb1_J201708"
        strSQL &= ",tb1.J201709 as tb1_J201709"
        strSQL &= ",tb1.J201710 as tb1_J201710"
        strSQL &= ",tb1.J201711 as tb1_J201711"
        strSQL &= ",tb1.J201712 as tb1_J201712"
        strSQL &= ",tb1.J201713 as tb1_J201713"
        strSQL &= ",tb1.J201714 as tb1_J201714"
        strSQL &= ",tb1.J201715 as tb1_J201715"
        strSQL &= ",tb1.J201801 as tb1_J201801"
        strSQL &= ",tb1.J201802 as tb1_J201802"
        strSQL &= ",tb1.J201803 as tb1_J201803"
        strSQL &= ",tb1.J201804 as tb1_J201804"
        strSQL &= ",tb1.J201805 as tb1_J201805"
        strSQL &= ",tb1.J201806 as tb1_J201806"
        strSQL &= ",tb1.J201807 as tb1_J201807"
        strSQL &= ",tb1.J201808 as tb1_J201808"
        strSQL &= ",tb1.J201809 as tb1_J201809"
        strSQL &= ",tb1.J201810 as tb1_J201810"
        strSQL &= ",tb1.J201811 as tb1_J201811"
        strSQL &= ",tb1.J201812 as tb1_J201812"
        strSQL &= ",tb1.J201813 as tb1_J201813"
        strSQL &= ",tb1.J201814 as tb1_J201814"
        strSQL &= ",tb1.J201815 as tb1_J201815"
        strSQL &= ",tb1.J201901 as tb1_J201901"
        strSQL &= ",tb1.J201902 as tb1_J201902"
        strSQL &= ",tb1.J201903 as tb1_J201903"
        strSQL &= ",tb1.J201904 as tb1_J201904"
        strSQL &= ",tb1.J201905 as tb1_J201905"
        strSQL &= ",tb1.J201906 as tb1_J201906"
        strSQL &= ",tb1.J201907 as tb1_J201907"
        strSQL &= ",tb1.J201908 as tb1_J201908"
        strSQL &= ",tb1.J201909 as tb1_J201909"
        strSQL &= ",tb1.J201910 as tb1_J201910"
        strSQL &= ",tb1.J201911 as tb1_J201911"
        strSQL &= ",tb1.J201912 as tb1_J201912"
        strSQL &= ",tb1.J201913 as tb1_J201913"
        strSQL &= ",tb1.J201914 as tb1_J201914"
        strSQL &= ",tb1.J201915 as tb1_J201915"
        ' DIV chooses which slot of JISYFINP2 the row writes to. J0010 through J0019 are the ten
        ' values copied into that slot, one per column family J2010xx through J2019xx.
        strSQL &= ",tb2.DIV as tb2_DIV"
        strSQL &= ",tb2.J0010 as tb2_J0010"
        strSQL &= ",tb2.J0011 as tb2_J0011"
        strSQL &= ",tb2.J0012 as tb2_J0012"
        strSQL &= ",tb2.J0013 as tb2_J0013"
        strSQL &= ",tb2.J0014 as tb2_J0014"
        strSQL &= ",tb2.J0015 as tb2_J0015"
        strSQL &= ",tb2.J0016 as tb2_J0016"
        strSQL &= ",tb2.J0017 as tb2_J0017"
        strSQL &= ",tb2.J0018 as tb2_J0018"
        strSQL &= ",tb2.J0019 as tb2_J0019"
        strSQL &= " from JISYFINP2 as tb1"
        ' The join needs all three keys (NENDO, TCD, HCD) to match. So each tb2 row is paired only
        ' with the JISYFINP2 record it will later update through the same three keys.
        strSQL &= " inner join JISY08F21A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Limiting DIV to 10–18 guarantees that every row read hits exactly one branch in each of
        ' the ladders below. A row with another DIV would produce an UPDATE that sets only NENDO.
        strSQL &= " where tb2.DIV between 10 and 18"
        ' NENDO is compared as quoted text, while TCD is concatenated unquoted from the ToString
        ' of the global. Ordering by DIV makes the updates for one record run in ascending slot
        ' order.
        strSQL &= " and tb1.NENDO = " & QuoteSqlText(gﾈﾝﾄﾞ) & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' All rows are read forward-only from this reader. Each iteration uses only the
            ' current row's values.
            ODR = db.ExecuteSql2(strSQL, -1)

            ' With no matching rows the loop is skipped. The method still reaches the success flag
            ' and returns True without issuing any UPDATE.
            If ODR.HasRows Then
                Do While ODR.Read

                    ' The statement is rebuilt from scratch for every row, so no assignment
                    ' carries over from the previous DIV.
                    strSQL2 = "UPDATE JISYFINP2 SET "

                    ' Assigning NENDO its own value gives the SET list a first item. That lets
                    ' every later assignment start with a comma, whichever DIV branch fires.
                    strSQL2 += " NENDO =  " & QuoteSqlText(ODR("tb1_NENDO"))

                    ' The slot number is DIV minus 9, written as two digits, and J0010 goes to
                    ' column J2010 followed by that slot. For example, a row with DIV 13 sets
                    ' J201004. J0010 is the only value passed through QuoteSqlText; the other nine
                    ' are inserted unquoted.
                    If ODR("tb2_DIV") = 10 Then
                        strSQL2 += ",J201001 =  " & QuoteSqlText(ODR("tb2_J0010"))
                    End If

                    If ODR("tb2_DIV") = 11 Then
                        strSQL2 += ",J201002 =  " & QuoteSqlText(ODR("tb2_J0010"))
                    End If

                    If ODR("tb2_DIV") = 12 Then
                        strSQL2 += ",J201003 =  " & QuoteSqlText(ODR("tb2_J0010"))
                    End If

                    If ODR("tb2_DIV") = 13 Then
                        strSQL2 += ",J201004 =  " & QuoteSqlText(ODR("tb2_J0010"))
                    End If

                    If ODR("tb2_DIV") = 14 Then
                        strSQL2 += ",J201005 =  " & QuoteSqlText(ODR("tb2_J0010"))
                    End If

                    If ODR("tb2_DIV") = 15 Then
                        strSQL2 += ",J201006 =  " & QuoteSqlText(ODR("tb2_J0010"))
                    End If

                    If ODR("tb2_DIV") = 16 Then
                        strSQL2 += ",J201007 =  " & QuoteSqlText(ODR("tb2_J0010"))
                    End If

                    If ODR("tb2_DIV") = 17 Then
                        strSQL2 += ",J201008 =  " & QuoteSqlText(ODR("tb2_J0010"))
                    End If

                    If ODR("tb2_DIV") = 18 Then
                        strSQL2 += ",J201009 =  " & QuoteSqlText(ODR("tb2_J0010"))
                    End If

                    ' nullPos records where the unquoted numeric assignments start. The NULL
                    ' substitution after the last ladder then rewrites only that tail and leaves
                    ' the NENDO and J2010xx assignments alone. Every assignment below uses exactly
                    ' "=  " with two spaces, because the substitution searches for "=  ," with
                    ' that same spacing; changing the spacing would let empty values through as
                    ' invalid SQL.
                    Dim nullPos As Integer = strSQL2.Length
                    ' J0011 follows the same slot rule into the J2011xx family. DIV 10 writes
                    ' J201101 and DIV 18 writes J201109.
                    If ODR("tb2_DIV") = 10 Then
                        strSQL2 += ",J201101 =  " & ODR("tb2_J0011").ToString
                    End If

                    If ODR("tb2_DIV") = 11 Then
                        strSQL2 += ",J201102 =  " & ODR("tb2_J0011").ToString
                    End If

                    If ODR("tb2_DIV") = 12 Then
                        strSQL2 += ",J201103 =  " & ODR("tb2_J0011").ToString
                    End If

                    If ODR("tb2_DIV") = 13 Then
                        strSQL2 += ",J201104 =  " & ODR("tb2_J0011").ToString
                    End If

                    If ODR("tb2_DIV") = 14 Then
                        strSQL2 += ",J201105 =  " & ODR("tb2_J0011").ToString
                    End If

                    If ODR("tb2_DIV") = 15 Then
                        strSQL2 += ",J201106 =  " & ODR("tb2_J0011").ToString
                    End If

                    If ODR("tb2_DIV") = 16 Then
                        strSQL2 += ",J201107 =  " & ODR("tb2_J0011").ToString
                    End If

                    If ODR("tb2_DIV") = 17 Then
                        strSQL2 += ",J201108 =  " & ODR("tb2_J0011").ToString
                    End If

                    If ODR("tb2_DIV") = 18 Then
                        strSQL2 += ",J201109 =  " & ODR("tb2_J0011").ToString
                    End If


                    ' The same rule continues for J0012 through J0019 into J2012xx through
                    ' J2019xx. After one row the SET list therefore holds NENDO plus exactly ten
                    ' assignments, all carrying the same slot suffix.
                    If ODR("tb2_DIV") = 10 Then
                        strSQL2 += ",J201201 =  " & ODR("tb2_J0012").ToString
                    End If

                    If ODR("tb2_DIV") = 11 Then
                        strSQL2 += ",J201202 =  " & ODR("tb2_J0012").ToString
                    End If

                    If ODR("tb2_DIV") = 12 Then
                        strSQL2 += ",J201203 =  " & ODR("tb2_J0012").ToString
                    End If

                    If ODR("tb2_DIV") = 13 Then
                        strSQL2 += ",J201204 =  " & ODR("tb2_J0012").ToString
                    End If

                    If ODR("tb2_DIV") = 14 Then
                        strSQL2 += ",J201205 =  " & ODR("tb2_J0012").ToString
                    End If

                    If ODR("tb2_DIV") = 15 Then
                        strSQL2 += ",J201206 =  " & ODR("tb2_J0012").ToString
                    End If

                    If ODR("tb2_DIV") = 16 Then
                        strSQL2 += ",J201207 =  " & ODR("tb2_J0012").ToString
                    End If

                    If ODR("tb2_DIV") = 17 Then
                        strSQL2 += ",J201208 =  " & ODR("tb2_J0012").ToString
                    End If

                    If ODR("tb2_DIV") = 18 Then
                        strSQL2 += ",J201209 =  " & ODR("tb2_J0012").ToString
                    End If


                    ' J0013 goes to J2013 plus the slot. For example, DIV 15 sets J201306.
                    If ODR("tb2_DIV") = 10 Then
                        strSQL2 += ",J201301 =  " & ODR("tb2_J0013").ToString
                    End If

                    If ODR("tb2_DIV") = 11 Then
                        strSQL2 += ",J201302 =  " & ODR("tb2_J0013").ToString
                    End If

                    If ODR("tb2_DIV") = 12 Then
                        strSQL2 += ",J201303 =  " & ODR("tb2_J0013").ToString
                    End If

                    If ODR("tb2_DIV") = 13 Then
                        strSQL2 += ",J201304 =  " & ODR("tb2_J0013").ToString
                    End If

                    If ODR("tb2_DIV") = 14 Then
                        strSQL2 += ",J201305 =  " & ODR("tb2_J0013").ToString
                    End If

                    If ODR("tb2_DIV") = 15 Then
                        strSQL2 += ",J201306 =  " & ODR("tb2_J0013").ToString
                    End If

                    If ODR("tb2_DIV") = 16 Then
                        strSQL2 += ",J201307 =  " & ODR("tb2_J0013").ToString
                    End If

                    If ODR("tb2_DIV") = 17 Then
                        strSQL2 += ",J201308 =  " & ODR("tb2_J0013").ToString
                    End If

                    If ODR("tb2_DIV") = 18 Then
                        strSQL2 += ",J201309 =  " & ODR("tb2_J0013").ToString
                    End If


                    ' J0014 goes to J2014 plus the slot. For example, DIV 11 sets J201402.
                    If ODR("tb2_DIV") = 10 Then
                        strSQL2 += ",J201401 =  " & ODR("tb2_J0014").ToString
                    End If

                    If ODR("tb2_DIV") = 11 Then
                        strSQL2 += ",J201402 =  " & ODR("tb2_J0014").ToString
                    End If

                    If ODR("tb2_DIV") = 12 Then
                        strSQL2 += ",J201403 =  " & ODR("tb2_J0014").ToString
                    End If

                    If ODR("tb2_DIV") = 13 Then
                        strSQL2 += ",J201404 =  " & ODR("tb2_J0014").ToString
                    End If

                    If ODR("tb2_DIV") = 14 Then
                        strSQL2 += ",J201405 =  " & ODR("tb2_J0014").ToString
                    End If

                    If ODR("tb2_DIV") = 15 Then
                        strSQL2 += ",J201406 =  " & ODR("tb2_J0014").ToString
                    End If

                    If ODR("tb2_DIV") = 16 Then
                        strSQL2 += ",J201407 =  " & ODR("tb2_J0014").ToString
                    End If

                    If ODR("tb2_DIV") = 17 Then
                        strSQL2 += ",J201408 =  " & ODR("tb2_J0014").ToString
                    End If

                    If ODR("tb2_DIV") = 18 Then
                        strSQL2 += ",J201409 =  " & ODR("tb2_J0014").ToString
                    End If


                    ' J0015 goes to J2015 plus the slot. For example, DIV 17 sets J201508.
                    If ODR("tb2_DIV") = 10 Then
                        strSQL2 += ",J201501 =  " & ODR("tb2_J0015").ToString
                    End If

                    If ODR("tb2_DIV") = 11 Then
                        strSQL2 += ",J201502 =  " & ODR("tb2_J0015").ToString
                    End If

                    If ODR("tb2_DIV") = 12 Then
                        strSQL2 += ",J201503 =  " & ODR("tb2_J0015").ToString
                    End If

                    If ODR("tb2_DIV") = 13 Then
                        strSQL2 += ",J201504 =  " & ODR("tb2_J0015").ToString
                    End If

                    If ODR("tb2_DIV") = 14 Then
                        strSQL2 += ",J201505 =  " & ODR("tb2_J0015").ToString
                    End If

                    If ODR("tb2_DIV") = 15 Then
                        strSQL2 += ",J201506 =  " & ODR("tb2_J0015").ToString
                    End If

                    If ODR("tb2_DIV") = 16 Then
                        strSQL2 += ",J201507 =  " & ODR("tb2_J0015").ToString
                    End If

                    If ODR("tb2_DIV") = 17 Then
                        strSQL2 += ",J201508 =  " & ODR("tb2_J0015").ToString
                    End If

                    If ODR("tb2_DIV") = 18 Then
                        strSQL2 += ",J201509 =  " & ODR("tb2_J0015").ToString
                    End If


                    ' J0016 goes to J2016 plus the slot. For example, DIV 12 sets J201603.
                    If ODR("tb2_DIV") = 10 Then
                        strSQL2 += ",J201601 =  " & ODR("tb2_J0016").ToString
                    End If

                    If ODR("tb2_DIV") = 11 Then
                        strSQL2 += ",J201602 =  " & ODR("tb2_J0016").ToString
                    End If

                    If ODR("tb2_DIV") = 12 Then
                        strSQL2 += ",J201603 =  " & ODR("tb2_J0016").ToString
                    End If

                    If ODR("tb2_DIV") = 13 Then
                        strSQL2 += ",J201604 =  " & ODR("tb2_J0016").ToString
                    End If

                    If ODR("tb2_DIV") = 14 Then
                        strSQL2 += ",J201605 =  " & ODR("tb2_J0016").ToString
                    End If

                    If ODR("tb2_DIV") = 15 Then
                        strSQL2 += ",J201606 =  " & ODR("tb2_J0016").ToString
                    End If

                    If ODR("tb2_DIV") = 16 Then
                        strSQL2 += ",J201607 =  " & ODR("tb2_J0016").ToString
                    End If

                    If ODR("tb2_DIV") = 17 Then
                        strSQL2 += ",J201608 =  " & ODR("tb2_J0016").ToString
                    End If

                    If ODR("tb2_DIV") = 18 Then
                        strSQL2 += ",J201609 =  " & ODR("tb2_J0016").ToString
                    End If


                    ' J0017 goes to J2017 plus the slot. For example, DIV 14 sets J201705.
                    If ODR("tb2_DIV") = 10 Then
                        strSQL2 += ",J201701 =  " & ODR("tb2_J0017").ToString
                    End If

                    If ODR("tb2_DIV") = 11 Then
                        strSQL2 += ",J201702 =  " & ODR("tb2_J0017").ToString
                    End If

                    If ODR("tb2_DIV") = 12 Then
                        strSQL2 += ",J201703 =  " & ODR("tb2_J0017").ToString
                    End If

                    If ODR("tb2_DIV") = 13 Then
                        strSQL2 += ",J201704 =  " & ODR("tb2_J0017").ToString
                    End If

                    If ODR("tb2_DIV") = 14 Then
                        strSQL2 += ",J201705 =  " & ODR("tb2_J0017").ToString
                    End If

                    If ODR("tb2_DIV") = 15 Then
                        strSQL2 += ",J201706 =  " & ODR("tb2_J0017").ToString
                    End If

                    If ODR("tb2_DIV") = 16 Then
                        strSQL2 += ",J201707 =  " & ODR("tb2_J0017").ToString
                    End If

                    If ODR("tb2_DIV") = 17 Then
                        strSQL2 += ",J201708 =  " & ODR("tb2_J0017").ToString
                    End If

                    If ODR("tb2_DIV") = 18 Then
                        strSQL2 += ",J201709 =  " & ODR("tb2_J0017").ToString
                    End If


                    ' J0018 goes to J2018 plus the slot. For example, DIV 16 sets J201807.
                    If ODR("tb2_DIV") = 10 Then
                        strSQL2 += ",J201801 =  " & ODR("tb2_J0018").ToString
                    End If

                    If ODR("tb2_DIV") = 11 Then
                        strSQL2 += ",J201802 =  " & ODR("tb2_J0018").ToString
                    End If

                    If ODR("tb2_DIV") = 12 Then
                        strSQL2 += ",J201803 =  " & ODR("tb2_J0018").ToString
                    End If

                    If ODR("tb2_DIV") = 13 Then
                        strSQL2 += ",J201804 =  " & ODR("tb2_J0018").ToString
                    End If

                    If ODR("tb2_DIV") = 14 Then
                        strSQL2 += ",J201805 =  " & ODR("tb2_J0018").ToString
                    End If

                    If ODR("tb2_DIV") = 15 Then
                        strSQL2 += ",J201806 =  " & ODR("tb2_J0018").ToString
                    End If

                    If ODR("tb2_DIV") = 16 Then
                        strSQL2 += ",J201807 =  " & ODR("tb2_J0018").ToString
                    End If

                    If ODR("tb2_DIV") = 17 Then
                        strSQL2 += ",J201808 =  " & ODR("tb2_J0018").ToString
                    End If

                    If ODR("tb2_DIV") = 18 Then
                        strSQL2 += ",J201809 =  " & ODR("tb2_J0018").ToString
                    End If


                    ' The J0019 assignment is last, so nothing follows it and an empty value would
                    ' not end in "=  ,". That is why the substitution appends a comma before
                    ' replacing and trims it afterwards. Traced for DIV 10 with J0019 null:
                    ' "...,J201901 =  " becomes "...,J201901 =  ,", then "...,J201901 =  NULL,",
                    ' and finally "...,J201901 =  NULL".
                    If ODR("tb2_DIV") = 10 Then
                        strSQL2 += ",J201901 =  " & ODR("tb2_J0019").ToString
                    End If

                    If ODR("tb2_DIV") = 11 Then
                        strSQL2 += ",J201902 =  " & ODR("tb2_J0019").ToString
                    End If

                    If ODR("tb2_DIV") = 12 Then
                        strSQL2 += ",J201903 =  " & ODR("tb2_J0019").ToString
                    End If

                    If ODR("tb2_DIV") = 13 Then
                        strSQL2 += ",J201904 =  " & ODR("tb2_J0019").ToString
                    End If

                    If ODR("tb2_DIV") = 14 Then
                        strSQL2 += ",J201905 =  " & ODR("tb2_J0019").ToString
                    End If

                    If ODR("tb2_DIV") = 15 Then
                        strSQL2 += ",J201906 =  " & ODR("tb2_J0019").ToString
                    End If

                    If ODR("tb2_DIV") = 16 Then
                        strSQL2 += ",J201907 =  " & ODR("tb2_J0019").ToString
                    End If

                    If ODR("tb2_DIV") = 17 Then
                        strSQL2 += ",J201908 =  " & ODR("tb2_J0019").ToString
                    End If

                    If ODR("tb2_DIV") = 18 Then
                        strSQL2 += ",J201909 =  " & ODR("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQL2 = strSQL2.Substring(0, nullPos) & (strSQL2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the row's own NENDO, TCD and HCD, so the update
                    ' rewrites exactly the JISYFINP2 record the joined row came from. As in the
                    ' select filter, NENDO is quoted while TCD and HCD are concatenated directly.
                    strSQL2 += " where NENDO = " & QuoteSqlText(ODR("tb1_NENDO")) & " and TCD = " & ODR("tb1_TCD") & " and HCD = " & ODR("tb1_HCD") & ";"

                    ' Each UPDATE runs immediately, while ODR is still open on the current row.
                    ' Rows for the same record with different DIV values write disjoint slot
                    ' columns, so their updates add to one another instead of overwriting. The
                    ' return value of ExecuteSql is not inspected.
                    db.ExecuteSql(strSQL2, -1)
                Loop

            End If
            ' Reached only when the reader was empty or every row's UPDATE ran without throwing.
            iﾅﾝｶｲｶ = True
        Catch ex As Exception
            ' The method name is added to the message and the original exception is kept as the
            ' inner exception. A caller can therefore tell which step failed and still reach the
            ' underlying database error.
            Throw New Exception("J07025FS6 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success and the failure path. It stays Nothing,
            ' and is skipped here, if ExecuteSql2 threw before returning one.
            If ODR IsNot Nothing Then
                ODR.Dispose()
            End If
        End Try

        ' Only the success path gets here, so this always returns True.
        Return iﾅﾝｶｲｶ
    End Function


End Class

' Copies per-division values from JISY08F31A into the matching rows of JISYFINP2 for one NENDO and
' one TCD, taken from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07035FS6 reads the join of the two tables through
' db.ExecuteSql2. For each joined row it builds one UPDATE and runs it through db.ExecuteSql, so
' the reader stays open while the updates run. The tb2.DIV value of a row picks the column suffix,
' with DIV 10 to 18 mapping to suffixes 01 to 09. Values placed inside quoted SQL literals pass
' through J07035FS6Literal, and empty numeric values are rewritten as NULL before each statement
' runs.
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been written back. A failure in the select or in any
    ''' update is rethrown with the method name in front, so a call that completes never yields
    ''' False. This method issues no rollback, so updates that ran before a failure stay as they
    ''' were.
    ''' </summary>
    Function J07035FS6() As Boolean
        ' Nothing for a Boolean result is False; the value only becomes True at the end of the Try
        ' block.
        J07035FS6 = Nothing

        ' Declared outside the Try so the Finally block can dispose it even when ExecuteSql2 or a
        ' later update throws.
        Dim dr As OdbcDataReader = Nothing
        Dim sql As String
        ' Each column is aliased with its table prefix so the reader can ask for tb1_NENDO or
        ' tb2_DIV by name without a clash between same-named key columns in the two tables.
        sql = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.J201001 as tb1_J201001"
        sql = sql & ",tb1.J201002 as tb1_J201002"
        sql = sql & ",tb1.J201003 as tb1_J201003"
        sql = sql & ",tb1.J201004 as tb1_J201004"
        sql = sql & ",tb1.J201005 as tb1_J201005"
        sql = sql & ",tb1.J201006 as tb1_J201006"
        sql = sql & ",tb1.J201007 as tb1_J201007"
        sql = sql & ",tb1.J201008 as tb1_J201008"
        sql = sql & ",tb1.J201009 as tb1_J201009"
        sql = sql & ",tb1.J201010 as tb1_J201010"
        sql = sql & ",tb1.J201011 as tb1_J201011"
        sql = sql & ",tb1.J201012 as tb1_J201012"
        sql = sql & ",tb1.J201013 as tb1_J201013"
        sql = sql & ",tb1.J201014 as tb1_J201014"
        sql = sql & ",tb1.J201015 as tb1_J201015"
        sql = sql & ",tb1.J201101 as tb1_J201101"
        sql = sql & ",tb1.J201102 as tb1_J201102"
        sql = sql & ",tb1.J201103 as tb1_J201103"
        sql = sql & ",tb1.J201104 as tb1_J201104"
        sql = sql & ",tb1.J201105 as tb1_J201105"
        sql = sql & ",tb1.J201106 as tb1_J201106"
        sql = sql & ",tb1.J201107 as tb1_J201107"
        sql = sql & ",tb1.J201108 as tb1_J201108"
        sql = sql & ",tb1.J201109 as tb1_J201109"
        sql = sql & ",tb1.J201110 as tb1_J201110"
        sql = sql & ",tb1.J201111 as tb1_J201111"
        sql = sql & ",tb1.J201112 as tb1_J201112"
        sql = sql & ",tb1.J201113 as tb1_J201113"
        sql = sql & ",tb1.J201114 as tb1_J201114"
        sql = sql & ",tb1.J201115 as tb1_J201115"
        sql = sql & ",tb1.J201201 as tb1_J201201"
        sql = sql & ",tb1.J201202 as tb1_J201202"
        sql = sql & ",tb1.J201203 as tb1_J201203"
        sql = sql & ",tb1.J201204 as tb1_J201204"
        sql = sql & ",tb1.J201205 as tb1_J201205"
        sql = sql & ",tb1.J201206 as tb1_J201206"
        sql = sql & ",tb1.J201207 as tb1_J201207"
        sql = sql & ",tb1.J201208 as tb1_J201208"
        sql = sql & ",tb1.J201209 as tb1_J201209"
        sql = sql & ",tb1.J201210 as tb1_J201210"
        sql = sql & ",tb1.J201211 as tb1_J201211"
        sql = sql & ",tb1.J201212 as tb1_J201212"
        sql = sql & ",tb1.J201213 as tb1_J201213"
        sql = sql & ",tb1.J201214 as tb1_J201214"
        sql = sql & ",tb1.J201215 as tb1_J201215"
        sql = sql & ",tb1.J201301 as tb1_J201301"
        sql = sql & ",tb1.J201302 as tb1_J201302"
        sql = sql & ",tb1.J201303 as tb1_J201303"
        sql = sql & ",tb1.J201304 as tb1_J201304"
        sql = sql & ",tb1.J201305 as tb1_J201305"
        sql = sql & ",tb1.J201306 as tb1_J201306"
        sql = sql & ",tb1.J201307 as tb1_J201307"
        sql = sql & ",tb1.J201308 as tb1_J201308"
        sql = sql & ",tb1.J201309 as tb1_J201309"
        sql = sql & ",tb1.J201310 as tb1_J201310"
        sql = sql & ",tb1.J201311 as tb1_J201311"
        sql = sql & ",tb1.J201312 as tb1_J201312"
        sql = sql & ",tb1.J201313 as tb1_J201313"
        sql = sql & ",tb1.J201314 as tb1_J201314"
        sql = sql & ",tb1.J201315 as tb1_J201315"
        sql = sql & ",tb1.J201401 as tb1_J201401"
        sql = sql & ",tb1.J201402 as tb1_J201402"
        sql = sql & ",tb1.J201403 as tb1_J201403"
        sql = sql & ",tb1.J201404 as tb1_J201404"
        sql = sql & ",tb1.J201405 as tb1_J201405"
        sql = sql & ",tb1.J201406 as tb1_J201406"
        sql = sql & ",tb1.J201407 as tb1_J201407"
        sql = sql & ",tb1.J201408 as tb1_J201408"
        sql = sql & ",tb1.J201409 as tb1_J201409"
        sql = sql & ",tb1.J201410 as tb1_J201410"
        sql = sql & ",tb1.J201411 as tb1_J201411"
        sql = sql & ",tb1.J201412 as tb1_J201412"
        sql = sql & ",tb1.J201413 as tb1_J201413"
        sql = sql & ",tb1.J201414 as tb1_J201414"
        sql = sql & ",tb1.J201415 as tb1_J201415"
        sql = sql & ",tb1.J201501 as tb1_J201501"
        sql = sql & ",tb1.J201502 as tb1_J201502"
        sql = sql & ",tb1.J201503 as tb1_J201503"
        sql = sql & ",tb1.J201504 as tb1_J201504"
        sql = sql & ",tb1.J201505 as tb1_J201505"
        sql = sql & ",tb1.J201506 as tb1_J201506"
        sql = sql & ",tb1.J201507 as tb1_J201507"
        sql = sql & ",tb1.J201508 as tb1_J201508"
        sql = sql & ",tb1.J201509 as tb1_J201509"
        sql = sql & ",tb1.J201510 as tb1_J201510"
        sql = sql & ",tb1.J201511 as tb1_J201511"
        sql = sql & ",tb1.J201512 as tb1_J201512"
        sql = sql & ",tb1.J201513 as tb1_J201513"
        sql = sql & ",tb1.J201514 as tb1_J201514"
        sql = sql & ",tb1.J201515 as tb1_J201515"
        sql = sql & ",tb1.J201601 as tb1_J201601"
        sql = sql & ",tb1.J201602 as tb1_J201602"
        sql = sql & ",tb1.J201603 as tb1_J201603"
        sql = sql & ",tb1.J201604 as tb1_J201604"
        sql = sql & ",tb1.J201605 as tb1_J201605"
        sql = sql & ",tb1.J201606 as tb1_J201606"
        sql = sql & ",tb1.J201607 as tb1_J201607"
        sql = sql & ",tb1.J201608 as tb1_J201608"
        sql = sql & ",tb1.J201609 as tb1_J201609"
        sql = sql & ",tb1.J201610 as tb1_J201610"
        sql = sql & ",tb1.J201611 as tb1_J201611"
        sql = sql & ",tb1.J201612 as tb1_J201612"
        sql = sql & ",tb1.J201613 as tb1_J201613"
        sql = sql & ",tb1.J201614 as tb1_J201614"
        sql = sql & ",tb1.J201615 as tb1_J201615"
        sql = sql & ",tb1.J201701 as tb1_J201701"
        sql = sql & ",tb1.J201702 as tb1_J201702"
        sql = sql & ",tb1.J201703 as tb1_J201703"
        sql = sql & ",tb1.J201704 as tb1_J201704"
        sql = sql & ",tb1.J201705 as tb1_J201705"
        sql = sql & ",tb1.J201706 as tb1_J201706"
        sql = sql & ",tb1.J201707 as tb1_J201707"
        sql = sql & ",tb1.J201708 as tb1_J201708"
        sql = sql & ",tb1.J201709 as tb1_J201709"
        sql = sql & ",tb1.J201710 as tb1_J201710"
        sql = sql & ",tb1.J201711 as tb1_J201711"
        sql = sql & ",tb1.J201712 as tb1_J201712"
        sql = sql & ",tb1.J201713 as tb1_J201713"
        sql = sql & ",tb1.J201714 as tb1_J201714"
        sql = sql & ",tb1.J201715 as tb1_J201715"
        sql = sql & ",tb1.J201801 as tb1_J201801"
        sql = sql & ",tb1.J201802 as tb1_J201802"
        sql = sql & ",tb1.J201803 as tb1_J201803"
        sql = sql & ",tb1.J201804 as tb1_J201804"
        sql = sql & ",tb1.J201805 as tb1_J201805"
        sql = sql & ",tb1.J201806 as tb1_J201806"
        sql = sql & ",tb1.J201807 as tb1_J201807"
        sql = sql & ",tb1.J201808 as tb1_J201808"
        sql = sql & ",tb1.J201809 as tb1_J201809"
        sql = sql & ",tb1.J201810 as tb1_J201810"
        sql = sql & ",tb1.J201811 as tb1_J201811"
        sql = sql & ",tb1.J201812 as tb1_J201812"
        sql = sql & ",tb1.J201813 as tb1_J201813"
        sql = sql & ",tb1.J201814 as tb1_J201814"
        sql = sql & ",tb1.J201815 as tb1_J201815"
        sql = sql & ",tb1.J201901 as tb1_J201901"
        sql = sql & ",tb1.J201902 as tb1_J201902"
        sql = sql & ",tb1.J201903 as tb1_J201903"
        sql = sql & ",tb1.J201904 as tb1_J201904"
        sql = sql & ",tb1.J201905 as tb1_J201905"
        sql = sql & ",tb1.J201906 as tb1_J201906"
        sql = sql & ",tb1.J201907 as tb1_J201907"
        sql = sql & ",tb1.J201908 as tb1_J201908"
        sql = sql & ",tb1.J201909 as tb1_J201909"
        sql = sql & ",tb1.J201910 as tb1_J201910"
        sql = sql & ",tb1.J201911 as tb1_J201911"
        sql = sql & ",tb1.J201912 as tb1_J201912"
        sql = sql & ",tb1.J201913 as tb1_J201913"
        sql = sql & ",tb1.J201914 as tb1_J201914"
        sql = sql & ",tb1.J201915 as tb1_J201915"
        ' tb2 supplies the source data: DIV picks the target suffix, and J0010 to J0019 are the
        ' values copied into the J2010xx to J2019xx column groups of JISYFINP2.
        sql = sql & ",tb2.DIV as tb2_DIV"
        sql = sql & ",tb2.J0010 as tb2_J0010"
        sql = sql & ",tb2.J0011 as tb2_J0011"
        sql = sql & ",tb2.J0012 as tb2_J0012"
        sql = sql & ",tb2.J0013 as tb2_J0013"
        sql = sql & ",tb2.J0014 as tb2_J0014"
        sql = sql & ",tb2.J0015 as tb2_J0015"
        sql = sql & ",tb2.J0016 as tb2_J0016"
        sql = sql & ",tb2.J0017 as tb2_J0017"
        sql = sql & ",tb2.J0018 as tb2_J0018"
        sql = sql & ",tb2.J0019 as tb2_J0019"
        ' tb1 is the table that the UPDATE statements below write to.
        sql = sql & " from JISYFINP2 as tb1"
        ' The inner join on all three keys means only JISYFINP2 rows that have a JISY08F31A
        ' partner are touched. Because SQL equality never matches NULL, NENDO, TCD and HCD are
        ' non-null in every returned row, and the UPDATE's WHERE clause depends on that.
        sql = sql & " inner join JISY08F31A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Limits DIV to the range the loop can map; a DIV outside 10 to 18 would match none of the
        ' If tests below.
        sql = sql & " where tb2.DIV between 10 and 18"
        ' NENDO is compared as a quoted string with embedded quotes doubled, while TCD is spliced
        ' in as a bare number through ToString. Ordering by DIV makes the updates run from DIV 10
        ' upward. When two rows share the same key and DIV, the values of the row read later are
        ' the ones left in the table.
        sql = sql & " and tb1.NENDO = '" & J07035FS6Literal(gﾈﾝﾄﾞ) & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            '抽出
            dr = db.ExecuteSql2(sql, -1)

            ' With no matching rows the loop is skipped and the method still returns True.
            If dr.HasRows Then
                Do While dr.Read
                    Dim sqlUp As String
                    ' One UPDATE per joined row, rebuilt from scratch each time, so nothing
                    ' carries over from the previous row.
                    sqlUp = "UPDATE JISYFINP2 SET "
                    ' NENDO is set to its own value so the SET list is never empty and every
                    ' assignment that follows can start with a comma, whichever DIV branch runs.
                    sqlUp += " NENDO =  " & "'" + J07035FS6Literal(dr("tb1_NENDO")) + "'"
                    ' Only this text group is quoted: DIV 10 to 18 choose J201001 to J201009, and
                    ' J0010 goes in as a string literal. A DBNull J0010 becomes '' rather than
                    ' NULL, because it lies before nullPos and the NULL rewrite never reaches it.
                    If dr("tb2_DIV") = 10 Then
                        sqlUp += ",J201001 =  " & "'" + J07035FS6Literal(dr("tb2_J0010")) + "'"
                    End If
                    If dr("tb2_DIV") = 11 Then
                        sqlUp += ",J201002 =  " & "'" + J07035FS6Literal(dr("tb2_J0010")) + "'"
                    End If
                    If dr("tb2_DIV") = 12 Then
                        sqlUp += ",J201003 =  " & "'" + J07035FS6Literal(dr("tb2_J0010")) + "'"
                    End If
                    If dr("tb2_DIV") = 13 Then
                        sqlUp += ",J201004 =  " & "'" + J07035FS6Literal(dr("tb2_J0010")) + "'"
                    End If
                    If dr("tb2_DIV") = 14 Then
                        sqlUp += ",J201005 =  " & "'" + J07035FS6Literal(dr("tb2_J0010")) + "'"
                    End If
                    If dr("tb2_DIV") = 15 Then
                        sqlUp += ",J201006 =  " & "'" + J07035FS6Literal(dr("tb2_J0010")) + "'"
                    End If
                    If dr("tb2_DIV") = 16 Then
                        sqlUp += ",J201007 =  " & "'" + J07035FS6Literal(dr("tb2_J0010")) + "'"
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUp += ",J201008 =  " & "'" + J07035FS6Literal(dr("tb2_J0010")) + "'"
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUp += ",J201009 =  " & "'" + J07035FS6Literal(dr("tb2_J0010")) + "'"
                    End If
                    ' Marks where the numeric assignments begin. The NULL rewrite after the loop
                    ' scans only from this offset, so a quoted J0010 text that happens to contain
                    ' an equals sign, two spaces and a comma is never altered.
                    Dim nullPos As Integer = sqlUp.Length
                    ' Each of J0011 to J0019 lands in its own group, J2011xx to J2019xx, unquoted
                    ' via ToString, with the same suffix as the text column. For example, DIV 13
                    ' gives suffix 04, so J0011 goes to J201104, J0012 to J201204, and so on up to
                    ' J0019 in J201904.
                    If dr("tb2_DIV") = 10 Then
                        sqlUp = sqlUp & ",J201101 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        sqlUp = sqlUp & ",J201102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        sqlUp = sqlUp & ",J201103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        sqlUp = sqlUp & ",J201104 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        sqlUp = sqlUp & ",J201105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        sqlUp = sqlUp & ",J201106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        sqlUp = sqlUp & ",J201107 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUp = sqlUp & ",J201108 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUp = sqlUp & ",J201109 =  " & dr("tb2_J0011").ToString
                    End If
                    ' J0012 goes to the J2012 group. The nine If tests per group are independent
                    ' rather than ElseIf, and for a whole-number DIV from 10 to 18 exactly one of
                    ' them fires.
                    If dr("tb2_DIV") = 10 Then
                        sqlUp = sqlUp & ",J201201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        sqlUp = sqlUp & ",J201202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        sqlUp = sqlUp & ",J201203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        sqlUp = sqlUp & ",J201204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        sqlUp = sqlUp & ",J201205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        sqlUp = sqlUp & ",J201206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        sqlUp = sqlUp & ",J201207 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUp = sqlUp & ",J201208 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUp = sqlUp & ",J201209 =  " & dr("tb2_J0012").ToString
                    End If
                    ' J0013 fills the J2013 group; with DIV 18 the suffix is 09, so this writes
                    ' J201309.
                    If dr("tb2_DIV") = 10 Then
                        sqlUp = sqlUp & ",J201301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        sqlUp = sqlUp & ",J201302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        sqlUp = sqlUp & ",J201303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        sqlUp = sqlUp & ",J201304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        sqlUp = sqlUp & ",J201305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        sqlUp = sqlUp & ",J201306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        sqlUp = sqlUp & ",J201307 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUp = sqlUp & ",J201308 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUp = sqlUp & ",J201309 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 10 Then
                        sqlUp = sqlUp & ",J201401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        sqlUp = sqlUp & ",J201402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        sqlUp = sqlUp & ",J201403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        sqlUp = sqlUp & ",J201404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        sqlUp = sqlUp & ",J201405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        sqlUp = sqlUp & ",J201406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        sqlUp = sqlUp & ",J201407 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUp = sqlUp & ",J201408 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUp = sqlUp & ",J201409 =  " & dr("tb2_J0014").ToString
                    End If
                    ' J0015 goes into J2015xx. Because ToString of a DBNull is empty, a missing
                    ' J0015 leaves ",J2015xx =  " with nothing after it, and the rewrite after the
                    ' loop fills that gap with NULL.
                    If dr("tb2_DIV") = 10 Then
                        sqlUp = sqlUp & ",J201501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        sqlUp = sqlUp & ",J201502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        sqlUp = sqlUp & ",J201503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        sqlUp = sqlUp & ",J201504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        sqlUp = sqlUp & ",J201505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        sqlUp = sqlUp & ",J201506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        sqlUp = sqlUp & ",J201507 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUp = sqlUp & ",J201508 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUp = sqlUp & ",J201509 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 10 Then
                        sqlUp = sqlUp & ",J201601 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        sqlUp = sqlUp & ",J201602 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        sqlUp = sqlUp & ",J201603 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        sqlUp = sqlUp & ",J201604 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        sqlUp = sqlUp & ",J201605 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        sqlUp = sqlUp & ",J201606 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        sqlUp = sqlUp & ",J201607 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUp = sqlUp & ",J201608 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUp = sqlUp & ",J201609 =  " & dr("tb2_J0016").ToString
                    End If
                    ' J0017 goes into J2017xx. Values are written as the reader's ToString renders
                    ' them, so that text becomes the SQL number as it stands.
                    If dr("tb2_DIV") = 10 Then
                        sqlUp = sqlUp & ",J201701 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        sqlUp = sqlUp & ",J201702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        sqlUp = sqlUp & ",J201703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        sqlUp = sqlUp & ",J201704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        sqlUp = sqlUp & ",J201705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        sqlUp = sqlUp & ",J201706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        sqlUp = sqlUp & ",J201707 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUp = sqlUp & ",J201708 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUp = sqlUp & ",J201709 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 10 Then
                        sqlUp = sqlUp & ",J201801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        sqlUp = sqlUp & ",J201802 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        sqlUp = sqlUp & ",J201803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        sqlUp = sqlUp & ",J201804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        sqlUp = sqlUp & ",J201805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        sqlUp = sqlUp & ",J201806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        sqlUp = sqlUp & ",J201807 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUp = sqlUp & ",J201808 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUp = sqlUp & ",J201809 =  " & dr("tb2_J0018").ToString
                    End If
                    ' Last group. As an example of the NULL rewrite that follows, a DBNull J0019
                    ' with DIV 10 appends ",J201901 =  " with nothing after the two spaces. At the
                    ' end of the string, the pattern "=  " followed by end matches and becomes "=
                    ' NULL". Gaps earlier in the string match too, because the next assignment
                    ' starts with a comma.
                    If dr("tb2_DIV") = 10 Then
                        sqlUp = sqlUp & ",J201901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 11 Then
                        sqlUp = sqlUp & ",J201902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 12 Then
                        sqlUp = sqlUp & ",J201903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 13 Then
                        sqlUp = sqlUp & ",J201904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 14 Then
                        sqlUp = sqlUp & ",J201905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 15 Then
                        sqlUp = sqlUp & ",J201906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 16 Then
                        sqlUp = sqlUp & ",J201907 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUp = sqlUp & ",J201908 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUp = sqlUp & ",J201909 =  " & dr("tb2_J0019").ToString
                    End If
                    ' A numeric assignment left with no value is written as NULL.
                    sqlUp = sqlUp.Substring(0, nullPos) & System.Text.RegularExpressions.Regex.Replace(sqlUp.Substring(nullPos), "=  (?=,|$)", "=  NULL")
                    ' The WHERE clause targets the single row that produced this joined record.
                    ' NENDO is quoted and escaped, while TCD and HCD are written unquoted as
                    ' numbers.
                    sqlUp += " where NENDO = " & "'" & J07035FS6Literal(dr("tb1_NENDO")) & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"

                    ' Runs while the reader is still on the current row. An exception here ends
                    ' the loop and leaves the rows already processed updated.
                    db.ExecuteSql(sqlUp, -1)
                Loop
            End If
            J07035FS6 = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so the caller can see both which routine failed and why.
            Throw New Exception("J07035FS6 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure to release the reader; the Nothing check covers a
            ' failure before ExecuteSql2 returned a reader.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Turns any value into SQL string-literal content. Convert.ToString maps Nothing and DBNull to
    ''' an empty string, and each single quote is doubled, so a value like it's is written as it''s
    ''' and stays inside one literal.
    ''' </summary>
    Private Shared Function J07035FS6Literal(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

End Class

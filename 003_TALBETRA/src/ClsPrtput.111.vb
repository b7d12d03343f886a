' Copies values from JISY08F41C rows into the matching JISYFINP2 rows for one NENDO and TCD, taken
' from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07043FS6 first reads a join of the two tables on NENDO, TCD and
' HCD, limited to DIV 10 through 18. For each joined row it then builds and runs one UPDATE. That
' UPDATE writes the row's ten source values, J0010 to J0019, into ten JISYFINP2 columns chosen by
' DIV. The reader stays open while the updates are sent through db, and the Finally block disposes
' it whether the loop ends or fails.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been processed, including when the query finds no
    ''' rows. Any failure is rethrown as a new Exception, so a caller gets either True or an
    ''' exception and never sees the initial False.
    ''' </summary>
    Public Function J07043FS6() As Boolean
        ' Declared outside the Try so the Finally block can reach it. It stays Nothing if
        ' ExecuteSql2 throws, and the Finally check allows for that.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        J07043FS6 = False
        ' Every column is aliased with a tb1_ or tb2_ prefix, and the loop looks values up by
        ' these aliases. It reads only tb1_NENDO, tb1_TCD, tb1_HCD, tb2_DIV and tb2_J0010 to
        ' tb2_J0019.
        Dim sql As String = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        ' The tb1 value columns are named J20, then a group from 10 to 19, then a slot from 01 to
        ' 15. The update below writes only slots 01 to 09, with slot = DIV − 9.
        sql += ",tb1.J201001 as tb1_J201001"
        sql += ",tb1.J201002 as tb1_J201002"
        sql += ",tb1.J201003 as tb1_J201003"
        sql += ",tb1.J201004 as tb1_J201004"
        sql += ",tb1.J201005 as tb1_J201005"
        sql += ",tb1.J201006 as tb1_J201006"
        sql += ",tb1.J201007 as tb1_J201007"
        sql += ",tb1.J201008 as tb1_J201008"
        sql += ",tb1.J201009 as tb1_J201009"
        sql += ",tb1.J201010 as tb1_J201010"
        sql += ",tb1.J201011 as tb1_J201011"
        sql += ",tb1.J201012 as tb1_J201012"
        sql += ",tb1.J201013 as tb1_J201013"
        sql += ",tb1.J201014 as tb1_J201014"
        sql += ",tb1.J201015 as tb1_J201015"
        sql += ",tb1.J201101 as tb1_J201101"
        sql += ",tb1.J201102 as tb1_J201102"
        sql += ",tb1.J201103 as tb1_J201103"
        sql += ",tb1.J201104 as tb1_J201104"
        sql += ",tb1.J201105 as tb1_J201105"
        sql += ",tb1.J201106 as tb1_J201106"
        sql += ",tb1.J201107 as tb1_J201107"
        sql += ",tb1.J201108 as tb1_J201108"
        sql += ",tb1.J201109 as tb1_J201109"
        sql += ",tb1.J201110 as tb1_J201110"
        sql += ",tb1.J201111 as tb1_J201111"
        sql += ",tb1.J201112 as tb1_J201112"
        sql += ",tb1.J201113 as tb1_J201113"
        sql += ",tb1.J201114 as tb1_J201114"
        sql += ",tb1.J201115 as tb1_J201115"
        sql += ",tb1.J201201 as tb1_J201201"
        sql += ",tb1.J201202 as tb1_J201202"
        sql += ",tb1.J201203 as tb1_J201203"
        sql += ",tb1.J201204 as tb1_J201204"
        sql += ",tb1.J201205 as tb1_J201205"
        sql += ",tb1.J201206 as tb1_J201206"
        sql += ",tb1.J201207 as tb1_J201207"
        sql += ",tb1.J201208 as tb1_J201208"
        sql += ",tb1.J201209 as tb1_J201209"
        sql += ",tb1.J201210 as tb1_J201210"
        sql += ",tb1.J201211 as tb1_J201211"
        sql += ",tb1.J201212 as tb1_J201212"
        sql += ",tb1.J201213 as tb1_J201213"
        sql += ",tb1.J201214 as tb1_J201214"
        sql += ",tb1.J201215 as tb1_J201215"
        sql += ",tb1.J201301 as tb1_J201301"
        sql += ",tb1.J201302 as tb1_J201302"
        sql += ",tb1.J201303 as tb1_J201303"
        sql += ",tb1.J201304 as tb1_J201304"
        sql += ",tb1.J201305 as tb1_J201305"
        sql += ",tb1.J201306 as tb1_J201306"
        sql += ",tb1.J201307 as tb1_J201307"
        sql += ",tb1.J201308 as tb1_J201308"
        sql += ",tb1.J201309 as tb1_J201309"
        sql += ",tb1.J201310 as tb1_J201310"
        sql += ",tb1.J201311 as tb1_J201311"
        sql += ",tb1.J201312 as tb1_J201312"
        sql += ",tb1.J201313 as tb1_J201313"
        sql += ",tb1.J201314 as tb1_J201314"
        sql += ",tb1.J201315 as tb1_J201315"
        sql += ",tb1.J201401 as tb1_J201401"
        sql += ",tb1.J201402 as tb1_J201402"
        sql += ",tb1.J201403 as tb1_J201403"
        sql += ",tb1.J201404 as tb1_J201404"
        sql += ",tb1.J201405 as tb1_J201405"
        sql += ",tb1.J201406 as tb1_J201406"
        sql += ",tb1.J201407 as tb1_J201407"
        sql += ",tb1.J201408 as tb1_J201408"
        sql += ",tb1.J201409 as tb1_J201409"
        sql += ",tb1.J201410 as tb1_J201410"
        sql += ",tb1.J201411 as tb1_J201411"
        sql += ",tb1.J201412 as tb1_J201412"
        sql += ",tb1.J201413 as tb1_J201413"
        sql += ",tb1.J201414 as tb1_J201414"
        sql += ",tb1.J201415 as tb1_J201415"
        sql += ",tb1.J201501 as tb1_J201501"
        sql += ",tb1.J201502 as tb1_J201502"
        sql += ",tb1.J201503 as tb1_J201503"
        sql += ",tb1.J201504 as tb1_J201504"
        sql += ",tb1.J201505 as tb1_J201505"
        sql += ",tb1.J201506 as tb1_J201506"
        sql += ",tb1.J201507 as tb1_J201507"
        sql += ",tb1.J201508 as tb1_J201508"
        sql += ",tb1.J201509 as tb1_J201509"
        sql += ",tb1.J201510 as tb1_J201510"
        sql += ",tb1.J201511 as tb1_J201511"
        sql += ",tb1.J201512 as tb1_J201512"
        sql += ",tb1.J201513 as tb1_J201513"
        sql += ",tb1.J201514 as tb1_J201514"
        sql += ",tb1.J201515 as tb1_J201515"
        sql += ",tb1.J201601 as tb1_J201601"
        sql += ",tb1.J201602 as tb1_J201602"
        sql += ",tb1.J201603 as tb1_J201603"
        sql += ",tb1.J201604 as tb1_J201604"
        sql += ",tb1.J201605 as tb1_J201605"
        sql += ",tb1.J201606 as tb1_J201606"
        sql += ",tb1.J201607 as tb1_J201607"
        sql += ",tb1.J201608 as tb1_J201608"
        sql += ",tb1.J201609 as tb1_J201609"
        sql += ",tb1.J201610 as tb1_J201610"
        sql += ",tb1.J201611 as tb1_J201611"
        sql += ",tb1.J201612 as tb1_J201612"
        sql += ",tb1.J201613 as tb1_J201613"
        sql += ",tb1.J201614 as tb1_J201614"
        sql += ",tb1.J201615 as tb1_J201615"
        sql += ",tb1.J201701 as tb1_J201701"
        sql += ",tb1.J201702 as tb1_J201702"
        sql += ",tb1.J201703 as tb1_J201703"
        sql += ",tb1.J201704 as tb1_J201704"
        sql += ",tb1.J201705 as tb1_J201705"
        sql += ",tb1.J201706 as tb1_J201706"
        sql += ",tb1.J201707 as tb1_J201707"
        sql += ",tb1.J201708 as tb1_J201708"
        sql += ",tb1.J201709 as tb1_J201709"
        sql += ",tb1.J201710 as tb1_J201710"
        sql += ",tb1.J201711 as tb1_J201711"
        sql += ",tb1.J201712 as tb1_J201712"
        sql += ",tb1.J201713 as tb1_J201713"
        sql += ",tb1.J201714 as tb1_J201714"
        sql += ",tb1.J201715 as tb1_J201715"
        sql += ",tb1.J201801 as tb1_J201801"
        sql += ",tb1.J201802 as tb1_J201802"
        sql += ",tb1.J201803 as tb1_J201803"
        sql += ",tb1.J201804 as tb1_J201804"
        sql += ",tb1.J201805 as tb1_J201805"
        sql += ",tb1.J201806 as tb1_J201806"
        sql += ",tb1.J201807 as tb1_J201807"
        sql += ",tb1.J201808 as tb1_J201808"
        sql += ",tb1.J201809 as tb1_J201809"
        sql += ",tb1.J201810 as tb1_J201810"
        sql += ",tb1.J201811 as tb1_J201811"
        sql += ",tb1.J201812 as tb1_J201812"
        sql += ",tb1.J201813 as tb1_J201813"
        sql += ",tb1.J201814 as tb1_J201814"
        sql += ",tb1.J201815 as tb1_J201815"
        sql += ",tb1.J201901 as tb1_J201901"
        sql += ",tb1.J201902 as tb1_J201902"
        sql += ",tb1.J201903 as tb1_J201903"
        sql += ",tb1.J201904 as tb1_J201904"
        sql += ",tb1.J201905 as tb1_J201905"
        sql += ",tb1.J201906 as tb1_J201906"
        sql += ",tb1.J201907 as tb1_J201907"
        sql += ",tb1.J201908 as tb1_J201908"
        sql += ",tb1.J201909 as tb1_J201909"
        sql += ",tb1.J201910 as tb1_J201910"
        sql += ",tb1.J201911 as tb1_J201911"
        sql += ",tb1.J201912 as tb1_J201912"
        sql += ",tb1.J201913 as tb1_J201913"
        sql += ",tb1.J201914 as tb1_J201914"
        sql += ",tb1.J201915 as tb1_J201915"
        ' tb2 supplies DIV, which picks the slot, and one source value per group. J0010 feeds
        ' group 10 (J2010xx), J0011 feeds group 11, and so on up to J0019 for group 19.
        sql += ",tb2.DIV as tb2_DIV"
        sql += ",tb2.J0010 as tb2_J0010"
        sql += ",tb2.J0011 as tb2_J0011"
        sql += ",tb2.J0012 as tb2_J0012"
        sql += ",tb2.J0013 as tb2_J0013"
        sql += ",tb2.J0014 as tb2_J0014"
        sql += ",tb2.J0015 as tb2_J0015"
        sql += ",tb2.J0016 as tb2_J0016"
        sql += ",tb2.J0017 as tb2_J0017"
        sql += ",tb2.J0018 as tb2_J0018"
        sql += ",tb2.J0019 as tb2_J0019"
        ' JISYFINP2 is both the table read here and the table updated in the loop. Each update
        ' changes only the row matched by the current key.
        sql += " from JISYFINP2 as tb1"
        ' Because this is an inner join, a JISYFINP2 row with no JISY08F41C partner in the DIV
        ' range is never touched. A JISYFINP2 row with several partners is updated once per
        ' partner, each DIV writing its own slot.
        sql += " inner join JISY08F41C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The If branches below handle DIV 10 to 18, one slot each. This filter keeps every other
        ' DIV, and NULL, out of the loop, so an integer DIV gives each group exactly one
        ' assignment.
        sql += " where tb2.DIV between 10 and 18"
        ' NENDO is compared as quoted text with apostrophes doubled, while TCD is inserted
        ' unquoted through ToString, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must render as a numeric literal. Ordering
        ' by DIV makes the updates run in ascending DIV order.
        sql += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' Opens the join result as a forward-only reader, so each row is seen once, in DIV
            ' order.
            dr = db.ExecuteSql2(sql, -1) '一覧検索実行

            ' With no rows the loop is skipped, and the method still reaches the True assignment.
            If dr.HasRows Then
                ' Read moves to the next row before each pass and returns False after the last
                ' one, which ends the loop.
                Do Until dr.Read = False
                    Dim SqlstrU As String
                    ' Builds one UPDATE per joined row, targeting the JISYFINP2 row whose key is
                    ' that row's tb1_NENDO, tb1_TCD and tb1_HCD.
                    SqlstrU = "UPDATE JISYFINP2 SET "
                    ' NENDO is set to its own current value so the SET list always starts with an
                    ' assignment. Every later piece can then begin with a comma without special
                    ' handling for the first one.
                    SqlstrU += " NENDO =  " & "'" + dr.Item("tb1_NENDO").ToString().Replace("'", "''") + "'"
                    ' Group 10 takes J0010 as quoted text with apostrophes doubled, in slot = DIV
                    ' − 9: DIV 10 writes J201001 and DIV 18 writes J201009. A NULL J0010 renders
                    ' as an empty string. That gives two apostrophes rather than NULL, because
                    ' this part lies before nullPos and the NULL replacement never sees it.
                    If dr.Item("tb2_DIV") = 10 Then
                        SqlstrU += ",J201001 =  " & "'" + dr.Item("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        SqlstrU += ",J201002 =  " & "'" + dr.Item("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        SqlstrU += ",J201003 =  " & "'" + dr.Item("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        SqlstrU += ",J201004 =  " & "'" + dr.Item("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        SqlstrU += ",J201005 =  " & "'" + dr.Item("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        SqlstrU += ",J201006 =  " & "'" + dr.Item("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 16 Then
                        SqlstrU += ",J201007 =  " & "'" + dr.Item("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 17 Then
                        SqlstrU += ",J201008 =  " & "'" + dr.Item("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 18 Then
                        SqlstrU += ",J201009 =  " & "'" + dr.Item("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    ' Marks where the unquoted assignments begin, so the NULL fix-up edits only
                    ' text from here on. A quoted NENDO or J0010 value containing '=  ,' is
                    ' therefore left intact. Trace for DIV 13 with J0011 = 5, J0012 NULL and J0019
                    ' = 7: the tail is ',J201104 =  5,J201204 =  ,…,J201904 =  7'. Appending ','
                    ' lets even a final empty value match '=  ,', Replace turns J201204 into '=
                    ' NULL', and TrimEnd drops the added comma.
                    Dim nullPos As Integer = SqlstrU.Length
                    ' Groups 11 to 19 insert their source values unquoted, so each must render as
                    ' a SQL literal such as a number. An empty rendering from NULL is turned into
                    ' the NULL keyword afterwards. Each group repeats the same nine DIV tests with
                    ' the same slot rule.
                    If dr.Item("tb2_DIV") = 10 Then
                        SqlstrU += ",J201101 =  " & dr.Item("tb2_J0011").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        SqlstrU += ",J201102 =  " & dr.Item("tb2_J0011").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        SqlstrU += ",J201103 =  " & dr.Item("tb2_J0011").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        SqlstrU += ",J201104 =  " & dr.Item("tb2_J0011").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        SqlstrU += ",J201105 =  " & dr.Item("tb2_J0011").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        SqlstrU += ",J201106 =  " & dr.Item("tb2_J0011").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 16 Then
                        SqlstrU += ",J201107 =  " & dr.Item("tb2_J0011").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 17 Then
                        SqlstrU += ",J201108 =  " & dr.Item("tb2_J0011").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 18 Then
                        SqlstrU += ",J201109 =  " & dr.Item("tb2_J0011").ToString()
                    End If
                    ' Group 12 writes J0012 into J2012 plus the slot. For example, DIV 15 gives
                    ' slot 06 and writes J201206.
                    If dr.Item("tb2_DIV") = 10 Then
                        SqlstrU += ",J201201 =  " & dr.Item("tb2_J0012").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        SqlstrU += ",J201202 =  " & dr.Item("tb2_J0012").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        SqlstrU += ",J201203 =  " & dr.Item("tb2_J0012").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        SqlstrU += ",J201204 =  " & dr.Item("tb2_J0012").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        SqlstrU += ",J201205 =  " & dr.Item("tb2_J0012").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        SqlstrU += ",J201206 =  " & dr.Item("tb2_J0012").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 16 Then
                        SqlstrU += ",J201207 =  " & dr.Item("tb2_J0012").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 17 Then
                        SqlstrU += ",J201208 =  " & dr.Item("tb2_J0012").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 18 Then
                        SqlstrU += ",J201209 =  " & dr.Item("tb2_J0012").ToString()
                    End If
                    ' Group 13 writes J0013. For example, DIV 11 gives slot 02 and writes J201302.
                    If dr.Item("tb2_DIV") = 10 Then
                        SqlstrU += ",J201301 =  " & dr.Item("tb2_J0013").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        SqlstrU += ",J201302 =  " & dr.Item("tb2_J0013").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        SqlstrU += ",J201303 =  " & dr.Item("tb2_J0013").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        SqlstrU += ",J201304 =  " & dr.Item("tb2_J0013").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        SqlstrU += ",J201305 =  " & dr.Item("tb2_J0013").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        SqlstrU += ",J201306 =  " & dr.Item("tb2_J0013").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 16 Then
                        SqlstrU += ",J201307 =  " & dr.Item("tb2_J0013").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 17 Then
                        SqlstrU += ",J201308 =  " & dr.Item("tb2_J0013").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 18 Then
                        SqlstrU += ",J201309 =  " & dr.Item("tb2_J0013").ToString()
                    End If
                    ' Group 14 writes J0014. For example, DIV 18 gives slot 09 and writes J201409.
                    If dr.Item("tb2_DIV") = 10 Then
                        SqlstrU += ",J201401 =  " & dr.Item("tb2_J0014").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        SqlstrU += ",J201402 =  " & dr.Item("tb2_J0014").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        SqlstrU += ",J201403 =  " & dr.Item("tb2_J0014").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        SqlstrU += ",J201404 =  " & dr.Item("tb2_J0014").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        SqlstrU += ",J201405 =  " & dr.Item("tb2_J0014").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        SqlstrU += ",J201406 =  " & dr.Item("tb2_J0014").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 16 Then
                        SqlstrU += ",J201407 =  " & dr.Item("tb2_J0014").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 17 Then
                        SqlstrU += ",J201408 =  " & dr.Item("tb2_J0014").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 18 Then
                        SqlstrU += ",J201409 =  " & dr.Item("tb2_J0014").ToString()
                    End If
                    ' Group 15 writes J0015 into J2015 plus the slot, under the same DIV tests.
                    If dr.Item("tb2_DIV") = 10 Then
                        SqlstrU += ",J201501 =  " & dr.Item("tb2_J0015").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        SqlstrU += ",J201502 =  " & dr.Item("tb2_J0015").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        SqlstrU += ",J201503 =  " & dr.Item("tb2_J0015").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        SqlstrU += ",J201504 =  " & dr.Item("tb2_J0015").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        SqlstrU += ",J201505 =  " & dr.Item("tb2_J0015").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        SqlstrU += ",J201506 =  " & dr.Item("tb2_J0015").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 16 Then
                        SqlstrU += ",J201507 =  " & dr.Item("tb2_J0015").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 17 Then
                        SqlstrU += ",J201508 =  " & dr.Item("tb2_J0015").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 18 Then
                        SqlstrU += ",J201509 =  " & dr.Item("tb2_J0015").ToString()
                    End If
                    ' Group 16 writes J0016. For example, DIV 12 gives slot 03 and writes J201603.
                    If dr.Item("tb2_DIV") = 10 Then
                        SqlstrU += ",J201601 =  " & dr.Item("tb2_J0016").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        SqlstrU += ",J201602 =  " & dr.Item("tb2_J0016").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        SqlstrU += ",J201603 =  " & dr.Item("tb2_J0016").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        SqlstrU += ",J201604 =  " & dr.Item("tb2_J0016").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        SqlstrU += ",J201605 =  " & dr.Item("tb2_J0016").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        SqlstrU += ",J201606 =  " & dr.Item("tb2_J0016").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 16 Then
                        SqlstrU += ",J201607 =  " & dr.Item("tb2_J0016").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 17 Then
                        SqlstrU += ",J201608 =  " & dr.Item("tb2_J0016").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 18 Then
                        SqlstrU += ",J201609 =  " & dr.Item("tb2_J0016").ToString()
                    End If
                    ' Group 17 writes J0017 into J2017 plus the slot.
                    If dr.Item("tb2_DIV") = 10 Then
                        SqlstrU += ",J201701 =  " & dr.Item("tb2_J0017").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        SqlstrU += ",J201702 =  " & dr.Item("tb2_J0017").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        SqlstrU += ",J201703 =  " & dr.Item("tb2_J0017").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        SqlstrU += ",J201704 =  " & dr.Item("tb2_J0017").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        SqlstrU += ",J201705 =  " & dr.Item("tb2_J0017").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        SqlstrU += ",J201706 =  " & dr.Item("tb2_J0017").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 16 Then
                        SqlstrU += ",J201707 =  " & dr.Item("tb2_J0017").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 17 Then
                        SqlstrU += ",J201708 =  " & dr.Item("tb2_J0017").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 18 Then
                        SqlstrU += ",J201709 =  " & dr.Item("tb2_J0017").ToString()
                    End If
                    ' Group 18 writes J0018. For example, DIV 16 gives slot 07 and writes J201807.
                    If dr.Item("tb2_DIV") = 10 Then
                        SqlstrU += ",J201801 =  " & dr.Item("tb2_J0018").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        SqlstrU += ",J201802 =  " & dr.Item("tb2_J0018").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        SqlstrU += ",J201803 =  " & dr.Item("tb2_J0018").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        SqlstrU += ",J201804 =  " & dr.Item("tb2_J0018").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        SqlstrU += ",J201805 =  " & dr.Item("tb2_J0018").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        SqlstrU += ",J201806 =  " & dr.Item("tb2_J0018").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 16 Then
                        SqlstrU += ",J201807 =  " & dr.Item("tb2_J0018").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 17 Then
                        SqlstrU += ",J201808 =  " & dr.Item("tb2_J0018").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 18 Then
                        SqlstrU += ",J201809 =  " & dr.Item("tb2_J0018").ToString()
                    End If
                    ' Group 19 is the last assignment. A row with DIV d ends up setting NENDO plus
                    ' exactly ten J20 columns, all in slot d − 9. Slots 10 to 15 are never written
                    ' by this method.
                    If dr.Item("tb2_DIV") = 10 Then
                        SqlstrU += ",J201901 =  " & dr.Item("tb2_J0019").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        SqlstrU += ",J201902 =  " & dr.Item("tb2_J0019").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        SqlstrU += ",J201903 =  " & dr.Item("tb2_J0019").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        SqlstrU += ",J201904 =  " & dr.Item("tb2_J0019").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        SqlstrU += ",J201905 =  " & dr.Item("tb2_J0019").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        SqlstrU += ",J201906 =  " & dr.Item("tb2_J0019").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 16 Then
                        SqlstrU += ",J201907 =  " & dr.Item("tb2_J0019").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 17 Then
                        SqlstrU += ",J201908 =  " & dr.Item("tb2_J0019").ToString()
                    End If
                    If dr.Item("tb2_DIV") = 18 Then
                        SqlstrU += ",J201909 =  " & dr.Item("tb2_J0019").ToString()
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    SqlstrU = SqlstrU.Substring(0, nullPos) & (SqlstrU.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the joined row's tb1 key. NENDO is quoted with
                    ' apostrophes doubled, while TCD and HCD are inserted as the reader renders
                    ' them, so they must be numeric literals. Since the join compares all three by
                    ' equality, none of them is NULL here.
                    SqlstrU += " where NENDO = " & "'" & dr.Item("tb1_NENDO").ToString().Replace("'", "''") & "'" & " and TCD = " & dr.Item("tb1_TCD") & " and HCD = " & dr.Item("tb1_HCD") & ";"
                    ' Each UPDATE runs at once, while the reader is still on the current row. If
                    ' one fails, the loop stops and control goes to the Catch, and nothing in this
                    ' method undoes updates already sent.
                    db.ExecuteSql(SqlstrU, -1)
                Loop
            End If
            ' Reached only after every joined row has had its UPDATE executed, or when there were
            ' no rows.
            J07043FS6 = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException. The caller can then see both where the failure happened and its
            ' cause.
            Throw New Exception("J07043FS6 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. dr is Nothing only when ExecuteSql2 threw before
            ' assigning it, or returned Nothing.
            If dr IsNot Nothing Then
                dr.Dispose()   '召喚解除
            End If
        End Try
    End Function

End Class

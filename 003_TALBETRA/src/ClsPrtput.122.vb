' Copies planning values from JISY08F41B into JISYFINP2 for the year in gﾈﾝﾄﾞ and the TCD in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A join on NENDO, TCD and HCD pairs each target row with source rows whose DIV is
' 10 to 18. Each source row becomes its own UPDATE, which writes the ten source columns J0010 to
' J0019 into the column slot that DIV picks. J0010 is written as quoted text with its apostrophes
' doubled. J0011 to J0019 are inlined as numbers, and empty ones become NULL. The select's reader
' stays open while the updates run through db, it is disposed at the end, and any failure is
' rethrown with the method name in front.
Partial Public Class ClsPrtput

    ''' <summary>
    ''' ２次数値更新　資金繰り計画表
    ''' </summary>
    Function J07046FS6() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before it disposes it.
        Dim r1 As System.Data.Odbc.OdbcDataReader = Nothing

        ' Stays False until every update in the loop has run; it is set to True only after the
        ' loop ends without an exception.
        Dim rtn As Boolean = False

        ' The select is built by string concatenation. Each column gets a tb1_ or tb2_ alias so
        ' the loop can read it by name from the reader and always knows which table it came from.
        Dim sql As String = "select "

        ' The three key columns NENDO, TCD and HCD are read back later to build the WHERE clause
        ' of each update.
        sql += " tb1.NENDO as tb1_NENDO"        '年度
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"

        ' Target column names follow J20 plus a two-digit group (10 to 19) plus a two-digit slot
        ' (01 to 15). The update below only writes slots 01 to 09, so group 11 slot 03 is J201103.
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

        ' DIV picks the slot, and J0010 to J0019 give the values for groups 10 to 19 in that
        ' order. For example, J0014 always lands in a J2014xx column.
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

        ' An inner join means target rows with no matching source row are never returned and so
        ' are never updated.
        sql += " from JISYFINP2 as tb1"
        ' If several source rows share the same keys and DIV, each one produces an update of the
        ' same columns, and the one executed last decides the stored values.
        sql += " inner join JISY08F41B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV 10 to 18 maps to slots 01 to 09 (slot = DIV − 9). No other DIV reaches the loop, so
        ' each If chain below fires exactly once per row and needs no fallback.
        sql += " where tb2.DIV between 10 and 18"

        ' Both filter values are inserted into the SQL text directly. The year is quoted as text,
        ' while the TCD value goes in unquoted through ToString, so it must render as a numeric
        ' literal.
        sql += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows arrive in ascending DIV order, so updates for slot 01 are sent before those for
        ' slot 02, and so on.
        sql += " order by tb2.DIV;"


        Try

            ' Returns an OdbcDataReader that is read forward one row at a time. The loop below
            ' depends on it staying open while the updates run.
            r1 = db.ExecuteSql2(sql, -1)

            ' With no matching rows nothing is written, and the method still finishes with True.
            If r1.HasRows Then

                Do While r1.Read

                    ' A separate UPDATE statement is built and executed for every source row, not
                    ' one statement per target row.
                    Dim sqlUP As String = "UPDATE JISYFINP2 SET "

                    ' NENDO is set to its own value so the SET list is never empty, which lets
                    ' every following assignment start with a comma.
                    sqlUP += " NENDO =  " & "'" + r1("tb1_NENDO") + "'"


                    ' The J0010 group is the only text group: its value is wrapped in quotes with
                    ' apostrophes doubled. A DBNull value renders as an empty string here and
                    ' becomes '' rather than NULL, because this part sits before nullPos. For
                    ' example, DIV 12 writes J0010 into J201003.
                    If r1("tb2_DIV") = 10 Then sqlUP += ",J201001 =  " & "'" + r1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r1("tb2_DIV") = 11 Then sqlUP += ",J201002 =  " & "'" + r1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r1("tb2_DIV") = 12 Then sqlUP += ",J201003 =  " & "'" + r1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r1("tb2_DIV") = 13 Then sqlUP += ",J201004 =  " & "'" + r1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r1("tb2_DIV") = 14 Then sqlUP += ",J201005 =  " & "'" + r1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r1("tb2_DIV") = 15 Then sqlUP += ",J201006 =  " & "'" + r1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r1("tb2_DIV") = 16 Then sqlUP += ",J201007 =  " & "'" + r1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r1("tb2_DIV") = 17 Then sqlUP += ",J201008 =  " & "'" + r1("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r1("tb2_DIV") = 18 Then sqlUP += ",J201009 =  " & "'" + r1("tb2_J0010").ToString.Replace("'", "''") + "'"

                    ' Marks where the numeric assignments start. The NULL substitution below only
                    ' rewrites text from this position on, so the quoted J2010 assignment is left
                    ' untouched even if its content happens to contain "=  ,".
                    Dim nullPos As Integer = sqlUP.Length
                    ' Numeric groups are appended without quotes, with the source value's ToString
                    ' inlined. For example, DIV 10 with J0011 = 1500 appends ",J201101 =  1500".
                    If r1("tb2_DIV") = 10 Then sqlUP += ",J201101 =  " + r1("tb2_J0011").ToString
                    If r1("tb2_DIV") = 11 Then sqlUP += ",J201102 =  " + r1("tb2_J0011").ToString
                    If r1("tb2_DIV") = 12 Then sqlUP += ",J201103 =  " + r1("tb2_J0011").ToString
                    If r1("tb2_DIV") = 13 Then sqlUP += ",J201104 =  " + r1("tb2_J0011").ToString
                    If r1("tb2_DIV") = 14 Then sqlUP += ",J201105 =  " + r1("tb2_J0011").ToString
                    If r1("tb2_DIV") = 15 Then sqlUP += ",J201106 =  " + r1("tb2_J0011").ToString
                    If r1("tb2_DIV") = 16 Then sqlUP += ",J201107 =  " + r1("tb2_J0011").ToString
                    If r1("tb2_DIV") = 17 Then sqlUP += ",J201108 =  " + r1("tb2_J0011").ToString
                    If r1("tb2_DIV") = 18 Then sqlUP += ",J201109 =  " + r1("tb2_J0011").ToString

                    ' Same pattern as above: the group in the target name matches the source
                    ' column number, so J0012 fills J2012xx in the slot DIV picks.
                    If r1("tb2_DIV") = 10 Then sqlUP += ",J201201 =  " + r1("tb2_J0012").ToString
                    If r1("tb2_DIV") = 11 Then sqlUP += ",J201202 =  " + r1("tb2_J0012").ToString
                    If r1("tb2_DIV") = 12 Then sqlUP += ",J201203 =  " + r1("tb2_J0012").ToString
                    If r1("tb2_DIV") = 13 Then sqlUP += ",J201204 =  " + r1("tb2_J0012").ToString
                    If r1("tb2_DIV") = 14 Then sqlUP += ",J201205 =  " + r1("tb2_J0012").ToString
                    If r1("tb2_DIV") = 15 Then sqlUP += ",J201206 =  " + r1("tb2_J0012").ToString
                    If r1("tb2_DIV") = 16 Then sqlUP += ",J201207 =  " + r1("tb2_J0012").ToString
                    If r1("tb2_DIV") = 17 Then sqlUP += ",J201208 =  " + r1("tb2_J0012").ToString
                    If r1("tb2_DIV") = 18 Then sqlUP += ",J201209 =  " + r1("tb2_J0012").ToString

                    ' Group 13 is filled from J0013 into the slot chosen by DIV.
                    If r1("tb2_DIV") = 10 Then sqlUP += ",J201301 =  " + r1("tb2_J0013").ToString
                    If r1("tb2_DIV") = 11 Then sqlUP += ",J201302 =  " + r1("tb2_J0013").ToString
                    If r1("tb2_DIV") = 12 Then sqlUP += ",J201303 =  " + r1("tb2_J0013").ToString
                    If r1("tb2_DIV") = 13 Then sqlUP += ",J201304 =  " + r1("tb2_J0013").ToString
                    If r1("tb2_DIV") = 14 Then sqlUP += ",J201305 =  " + r1("tb2_J0013").ToString
                    If r1("tb2_DIV") = 15 Then sqlUP += ",J201306 =  " + r1("tb2_J0013").ToString
                    If r1("tb2_DIV") = 16 Then sqlUP += ",J201307 =  " + r1("tb2_J0013").ToString
                    If r1("tb2_DIV") = 17 Then sqlUP += ",J201308 =  " + r1("tb2_J0013").ToString
                    If r1("tb2_DIV") = 18 Then sqlUP += ",J201309 =  " + r1("tb2_J0013").ToString

                    ' Group 14 is filled from J0014 into the slot chosen by DIV.
                    If r1("tb2_DIV") = 10 Then sqlUP += ",J201401 =  " + r1("tb2_J0014").ToString
                    If r1("tb2_DIV") = 11 Then sqlUP += ",J201402 =  " + r1("tb2_J0014").ToString
                    If r1("tb2_DIV") = 12 Then sqlUP += ",J201403 =  " + r1("tb2_J0014").ToString
                    If r1("tb2_DIV") = 13 Then sqlUP += ",J201404 =  " + r1("tb2_J0014").ToString
                    If r1("tb2_DIV") = 14 Then sqlUP += ",J201405 =  " + r1("tb2_J0014").ToString
                    If r1("tb2_DIV") = 15 Then sqlUP += ",J201406 =  " + r1("tb2_J0014").ToString
                    If r1("tb2_DIV") = 16 Then sqlUP += ",J201407 =  " + r1("tb2_J0014").ToString
                    If r1("tb2_DIV") = 17 Then sqlUP += ",J201408 =  " + r1("tb2_J0014").ToString
                    If r1("tb2_DIV") = 18 Then sqlUP += ",J201409 =  " + r1("tb2_J0014").ToString

                    ' Group 15 is filled from J0015 into the slot chosen by DIV.
                    If r1("tb2_DIV") = 10 Then sqlUP += ",J201501 =  " + r1("tb2_J0015").ToString
                    If r1("tb2_DIV") = 11 Then sqlUP += ",J201502 =  " + r1("tb2_J0015").ToString
                    If r1("tb2_DIV") = 12 Then sqlUP += ",J201503 =  " + r1("tb2_J0015").ToString
                    If r1("tb2_DIV") = 13 Then sqlUP += ",J201504 =  " + r1("tb2_J0015").ToString
                    If r1("tb2_DIV") = 14 Then sqlUP += ",J201505 =  " + r1("tb2_J0015").ToString
                    If r1("tb2_DIV") = 15 Then sqlUP += ",J201506 =  " + r1("tb2_J0015").ToString
                    If r1("tb2_DIV") = 16 Then sqlUP += ",J201507 =  " + r1("tb2_J0015").ToString
                    If r1("tb2_DIV") = 17 Then sqlUP += ",J201508 =  " + r1("tb2_J0015").ToString
                    If r1("tb2_DIV") = 18 Then sqlUP += ",J201509 =  " + r1("tb2_J0015").ToString

                    ' Group 16 is filled from J0016 into the slot chosen by DIV.
                    If r1("tb2_DIV") = 10 Then sqlUP += ",J201601 =  " + r1("tb2_J0016").ToString
                    If r1("tb2_DIV") = 11 Then sqlUP += ",J201602 =  " + r1("tb2_J0016").ToString
                    If r1("tb2_DIV") = 12 Then sqlUP += ",J201603 =  " + r1("tb2_J0016").ToString
                    If r1("tb2_DIV") = 13 Then sqlUP += ",J201604 =  " + r1("tb2_J0016").ToString
                    If r1("tb2_DIV") = 14 Then sqlUP += ",J201605 =  " + r1("tb2_J0016").ToString
                    If r1("tb2_DIV") = 15 Then sqlUP += ",J201606 =  " + r1("tb2_J0016").ToString
                    If r1("tb2_DIV") = 16 Then sqlUP += ",J201607 =  " + r1("tb2_J0016").ToString
                    If r1("tb2_DIV") = 17 Then sqlUP += ",J201608 =  " + r1("tb2_J0016").ToString
                    If r1("tb2_DIV") = 18 Then sqlUP += ",J201609 =  " + r1("tb2_J0016").ToString

                    ' Group 17 is filled from J0017 into the slot chosen by DIV.
                    If r1("tb2_DIV") = 10 Then sqlUP += ",J201701 =  " + r1("tb2_J0017").ToString
                    If r1("tb2_DIV") = 11 Then sqlUP += ",J201702 =  " + r1("tb2_J0017").ToString
                    If r1("tb2_DIV") = 12 Then sqlUP += ",J201703 =  " + r1("tb2_J0017").ToString
                    If r1("tb2_DIV") = 13 Then sqlUP += ",J201704 =  " + r1("tb2_J0017").ToString
                    If r1("tb2_DIV") = 14 Then sqlUP += ",J201705 =  " + r1("tb2_J0017").ToString
                    If r1("tb2_DIV") = 15 Then sqlUP += ",J201706 =  " + r1("tb2_J0017").ToString
                    If r1("tb2_DIV") = 16 Then sqlUP += ",J201707 =  " + r1("tb2_J0017").ToString
                    If r1("tb2_DIV") = 17 Then sqlUP += ",J201708 =  " + r1("tb2_J0017").ToString
                    If r1("tb2_DIV") = 18 Then sqlUP += ",J201709 =  " + r1("tb2_J0017").ToString

                    ' Group 18 is filled from J0018 into the slot chosen by DIV.
                    If r1("tb2_DIV") = 10 Then sqlUP += ",J201801 =  " + r1("tb2_J0018").ToString
                    If r1("tb2_DIV") = 11 Then sqlUP += ",J201802 =  " + r1("tb2_J0018").ToString
                    If r1("tb2_DIV") = 12 Then sqlUP += ",J201803 =  " + r1("tb2_J0018").ToString
                    If r1("tb2_DIV") = 13 Then sqlUP += ",J201804 =  " + r1("tb2_J0018").ToString
                    If r1("tb2_DIV") = 14 Then sqlUP += ",J201805 =  " + r1("tb2_J0018").ToString
                    If r1("tb2_DIV") = 15 Then sqlUP += ",J201806 =  " + r1("tb2_J0018").ToString
                    If r1("tb2_DIV") = 16 Then sqlUP += ",J201807 =  " + r1("tb2_J0018").ToString
                    If r1("tb2_DIV") = 17 Then sqlUP += ",J201808 =  " + r1("tb2_J0018").ToString
                    If r1("tb2_DIV") = 18 Then sqlUP += ",J201809 =  " + r1("tb2_J0018").ToString

                    ' Last group. After it, sqlUP holds the NENDO assignment plus ten assignments
                    ' for one slot. If J0019 is NULL for DIV 18, the tail ends ",J201909 =  ". The
                    ' next step appends "," to make "=  ,", replaces that with "=  NULL,", and
                    ' trims the extra trailing comma.
                    If r1("tb2_DIV") = 10 Then sqlUP += ",J201901 =  " + r1("tb2_J0019").ToString
                    If r1("tb2_DIV") = 11 Then sqlUP += ",J201902 =  " + r1("tb2_J0019").ToString
                    If r1("tb2_DIV") = 12 Then sqlUP += ",J201903 =  " + r1("tb2_J0019").ToString
                    If r1("tb2_DIV") = 13 Then sqlUP += ",J201904 =  " + r1("tb2_J0019").ToString
                    If r1("tb2_DIV") = 14 Then sqlUP += ",J201905 =  " + r1("tb2_J0019").ToString
                    If r1("tb2_DIV") = 15 Then sqlUP += ",J201906 =  " + r1("tb2_J0019").ToString
                    If r1("tb2_DIV") = 16 Then sqlUP += ",J201907 =  " + r1("tb2_J0019").ToString
                    If r1("tb2_DIV") = 17 Then sqlUP += ",J201908 =  " + r1("tb2_J0019").ToString
                    If r1("tb2_DIV") = 18 Then sqlUP += ",J201909 =  " + r1("tb2_J0019").ToString


                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sqlUP = sqlUP.Substring(0, nullPos) & (sqlUP.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE uses the key values from the joined target row, so the update only
                    ' touches rows with exactly this NENDO, TCD and HCD. NENDO is quoted, while
                    ' TCD and HCD are inlined unquoted as numbers.
                    sqlUP += " where NENDO = '" & r1("tb1_NENDO") & "' and TCD = " & r1("tb1_TCD") & " and HCD = " & r1("tb1_HCD") & ";"

                    ' Each statement runs as soon as it is built, while the reader is still open.
                    ' If one fails, the loop stops, and updates already executed earlier are not
                    ' undone in this method.
                    db.ExecuteSql(sqlUP, -1)

                Loop

            End If

            ' Reached only after the whole loop completes, including the case where the select
            ' returned no rows.
            rtn = True

        Catch ex As Exception
            ' The method name is added to the message and the original exception is kept as
            ' InnerException. Callers therefore see a failure as an exception, not as a False
            ' return.
            Throw New Exception("J07046FS6 " & ex.Message, ex)
        Finally
            ' Runs on both the success and the failure path. The Nothing check covers the case
            ' where ExecuteSql2 threw before assigning the reader.
            If r1 IsNot Nothing Then r1.Dispose()

        End Try

        ' Because the Catch always rethrows, execution only gets here after rtn has been set to
        ' True.
        Return rtn

    End Function

End Class

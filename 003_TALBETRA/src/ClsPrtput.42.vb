' Copies per-division values from JISY08F21C into numbered slot columns of JISYFINP2 for one NENDO
' and one TCD. J07022FS6 joins the two tables on NENDO, TCD and HCD and keeps rows whose DIV is 10
' to 18. For each joined row it builds and runs one UPDATE that writes J0010 through J0019 into
' the J2010 through J2019 column groups, at the slot numbered DIV minus 9. The NENDO and TCD come
' from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must hold the wanted values before the call, and both
' statements go through the class's db object. A null numeric source value is written as SQL NULL,
' while the text value J0010 is always written quoted.
Imports TALBETRA.ClsCom
Imports TALBETRA.clsPDF
Imports TALBETRA.clsCsv
Imports System.Data.Odbc
Imports System.Net.Mail

Partial Public Class ClsPrtput


    ''' <summary>
    ''' Takes no arguments; the year and TCD filters come from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and every
    ''' UPDATE it issues changes only JISYFINP2 rows that matched the join.
    ''' </summary>
    Public Function J07022FS6() As Boolean

        ' Declared outside the Try so the Finally block can dispose the reader, whether or not the
        ' query or the loop fails.
        Dim dr1 As OdbcDataReader = Nothing
        ' Boolean.FalseString is the text "False", which converts implicitly to False, so ret
        ' starts False and becomes True only after the loop ends without an exception.
        Dim ret As Boolean = Boolean.FalseString

        ' Every selected column gets a tb1_ or tb2_ alias so that the same-named key columns of
        ' the two tables (NENDO, TCD, HCD) can be read by name without ambiguity.
        Dim sql As String = "select "
        ' The three tb1 key columns read here are the ones reused in the WHERE clause of each
        ' UPDATE, so every update targets exactly the JISYFINP2 rows of the joined row.
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        ' Within each J2010 to J2019 group the two-digit suffix is a slot number; the loop below
        ' writes slots 01 to 09, chosen by DIV 10 to 18.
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
        ' The J2011 group is the target of J0011, in the same slot layout as the J2010 group
        ' above.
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
        ' DIV decides which slot is written; J0010 feeds the J2010 group as quoted text, and J0011
        ' to J0019 feed J2011 to J2019 as unquoted values, one source column per group.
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

        ' JISYFINP2 is both read here and updated inside the loop below; the reader stays open
        ' while those updates run.
        sql = sql & " from JISYFINP2 as tb1"
        ' Inner join on all three keys, so a JISYFINP2 row without a matching JISY08F21C row is
        ' never updated, and a row matched by several DIV values comes back once per DIV and gets
        ' one UPDATE for each.
        sql = sql & " inner join JISY08F21C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The inclusive range 10 to 18 is what makes exactly one of the nine DIV tests in the loop
        ' match for each integer DIV; widening it would return rows for which no slot assignment
        ' is built.
        sql = sql & " where tb2.DIV between 10 and 18"

        ' NENDO is quoted with single quotes doubled, while TCD is inserted unquoted, so
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must render as a numeric literal; ordering by DIV runs the updates from
        ' slot 01 upward, and the order among rows sharing a DIV is left to the database.
        sql = sql & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' Any failure here leaves dr1 as Nothing, which the Finally block checks before
            ' disposing.
            dr1 = db.ExecuteSql2(sql, -1) '実行

            ' With no matching rows no UPDATE is run, yet the method still sets ret to True and
            ' reports success.
            If dr1.HasRows = True Then
                ' One UPDATE statement is built from scratch and run for each row read; nothing
                ' carries over between iterations.
                Do While dr1.Read
                    ' NENDO is set to its own current value so the SET list always opens with an
                    ' assignment; that lets every slot assignment below start with a comma without
                    ' a special case for the first one.
                    Dim sql_up As String = "UPDATE JISYFINP2 SET "
                    ' This self-assignment changes no data; it is only the fixed first item of the
                    ' SET list.
                    sql_up = sql_up + " NENDO =  " & "'" + Replace(dr1("tb1_NENDO").ToString, "'", "''") + "'"
                    ' DIV is compared as the reader's object value against integers; the column is
                    ' slot DIV minus 9, so DIV 10 writes J201001 and DIV 18 writes J201009. A null
                    ' J0010 becomes the empty quoted string rather than NULL, because it lies
                    ' before nullPos.
                    If dr1("tb2_DIV") = 10 Then
                        sql_up = sql_up + ",J201001 =  " & "'" + Replace(dr1("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 11 Then
                        sql_up = sql_up + ",J201002 =  " & "'" + Replace(dr1("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 12 Then
                        sql_up = sql_up + ",J201003 =  " & "'" + Replace(dr1("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 13 Then
                        sql_up = sql_up + ",J201004 =  " & "'" + Replace(dr1("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 14 Then
                        sql_up = sql_up + ",J201005 =  " & "'" + Replace(dr1("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 15 Then
                        sql_up = sql_up + ",J201006 =  " & "'" + Replace(dr1("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 16 Then
                        sql_up = sql_up + ",J201007 =  " & "'" + Replace(dr1("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 17 Then
                        sql_up = sql_up + ",J201008 =  " & "'" + Replace(dr1("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 18 Then
                        sql_up = sql_up + ",J201009 =  " & "'" + Replace(dr1("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos marks the end of the quoted text part, so the NULL rewrite below
                    ' scans only the numeric assignments; a J0010 text that itself contains the
                    ' pattern it looks for is therefore left untouched.
                    Dim nullPos As Integer = sql_up.Length
                    ' The numeric values are appended unquoted as the reader formats them. They
                    ' must be numbers; a null gives empty text, and that assignment is given NULL
                    ' before the WHERE clause is added.
                    If dr1("tb2_DIV") = 10 Then
                        ' Same slot rule for J0011: DIV 10 sets J201101, DIV 13 sets J201104, DIV
                        ' 18 sets J201109; only one of these nine blocks fires per row.
                        sql_up = sql_up + ",J201101 =  " & dr1("tb2_J0011").ToString
                    End If
                    If dr1("tb2_DIV") = 11 Then
                        sql_up = sql_up + ",J201102 =  " & dr1("tb2_J0011").ToString
                    End If
                    If dr1("tb2_DIV") = 12 Then
                        sql_up = sql_up + ",J201103 =  " & dr1("tb2_J0011").ToString
                    End If
                    If dr1("tb2_DIV") = 13 Then
                        sql_up = sql_up + ",J201104 =  " & dr1("tb2_J0011").ToString
                    End If
                    If dr1("tb2_DIV") = 14 Then
                        sql_up = sql_up + ",J201105 =  " & dr1("tb2_J0011").ToString
                    End If
                    If dr1("tb2_DIV") = 15 Then
                        sql_up = sql_up + ",J201106 =  " & dr1("tb2_J0011").ToString
                    End If
                    If dr1("tb2_DIV") = 16 Then
                        sql_up = sql_up + ",J201107 =  " & dr1("tb2_J0011").ToString
                    End If
                    If dr1("tb2_DIV") = 17 Then
                        sql_up = sql_up + ",J201108 =  " & dr1("tb2_J0011").ToString
                    End If
                    If dr1("tb2_DIV") = 18 Then
                        sql_up = sql_up + ",J201109 =  " & dr1("tb2_J0011").ToString
                    End If

                    ' J0012 fills the J2012 group at slot DIV minus 9, for example DIV 14 sets
                    ' J201205.
                    If dr1("tb2_DIV") = 10 Then
                        sql_up = sql_up + ",J201201 =  " & dr1("tb2_J0012").ToString
                    End If
                    If dr1("tb2_DIV") = 11 Then
                        sql_up = sql_up + ",J201202 =  " & dr1("tb2_J0012").ToString
                    End If
                    If dr1("tb2_DIV") = 12 Then
                        sql_up = sql_up + ",J201203 =  " & dr1("tb2_J0012").ToString
                    End If
                    If dr1("tb2_DIV") = 13 Then
                        sql_up = sql_up + ",J201204 =  " & dr1("tb2_J0012").ToString
                    End If
                    If dr1("tb2_DIV") = 14 Then
                        sql_up = sql_up + ",J201205 =  " & dr1("tb2_J0012").ToString
                    End If
                    If dr1("tb2_DIV") = 15 Then
                        sql_up = sql_up + ",J201206 =  " & dr1("tb2_J0012").ToString
                    End If
                    If dr1("tb2_DIV") = 16 Then
                        sql_up = sql_up + ",J201207 =  " & dr1("tb2_J0012").ToString
                    End If
                    If dr1("tb2_DIV") = 17 Then
                        sql_up = sql_up + ",J201208 =  " & dr1("tb2_J0012").ToString
                    End If
                    If dr1("tb2_DIV") = 18 Then
                        sql_up = sql_up + ",J201209 =  " & dr1("tb2_J0012").ToString
                    End If

                    ' J0013 fills the J2013 group; with DIV 11 the assignment added is J201302.
                    If dr1("tb2_DIV") = 10 Then
                        sql_up = sql_up + ",J201301 =  " & dr1("tb2_J0013").ToString
                    End If
                    If dr1("tb2_DIV") = 11 Then
                        sql_up = sql_up + ",J201302 =  " & dr1("tb2_J0013").ToString
                    End If
                    If dr1("tb2_DIV") = 12 Then
                        sql_up = sql_up + ",J201303 =  " & dr1("tb2_J0013").ToString
                    End If
                    If dr1("tb2_DIV") = 13 Then
                        sql_up = sql_up + ",J201304 =  " & dr1("tb2_J0013").ToString
                    End If
                    If dr1("tb2_DIV") = 14 Then
                        sql_up = sql_up + ",J201305 =  " & dr1("tb2_J0013").ToString
                    End If
                    If dr1("tb2_DIV") = 15 Then
                        sql_up = sql_up + ",J201306 =  " & dr1("tb2_J0013").ToString
                    End If
                    If dr1("tb2_DIV") = 16 Then
                        sql_up = sql_up + ",J201307 =  " & dr1("tb2_J0013").ToString
                    End If
                    If dr1("tb2_DIV") = 17 Then
                        sql_up = sql_up + ",J201308 =  " & dr1("tb2_J0013").ToString
                    End If
                    If dr1("tb2_DIV") = 18 Then
                        sql_up = sql_up + ",J201309 =  " & dr1("tb2_J0013").ToString
                    End If

                    ' J0014 fills the J2014 group; with DIV 16 the assignment added is J201407.
                    If dr1("tb2_DIV") = 10 Then
                        sql_up = sql_up + ",J201401 =  " & dr1("tb2_J0014").ToString
                    End If
                    If dr1("tb2_DIV") = 11 Then
                        sql_up = sql_up + ",J201402 =  " & dr1("tb2_J0014").ToString
                    End If
                    If dr1("tb2_DIV") = 12 Then
                        sql_up = sql_up + ",J201403 =  " & dr1("tb2_J0014").ToString
                    End If
                    If dr1("tb2_DIV") = 13 Then
                        sql_up = sql_up + ",J201404 =  " & dr1("tb2_J0014").ToString
                    End If
                    If dr1("tb2_DIV") = 14 Then
                        sql_up = sql_up + ",J201405 =  " & dr1("tb2_J0014").ToString
                    End If
                    If dr1("tb2_DIV") = 15 Then
                        sql_up = sql_up + ",J201406 =  " & dr1("tb2_J0014").ToString
                    End If
                    If dr1("tb2_DIV") = 16 Then
                        sql_up = sql_up + ",J201407 =  " & dr1("tb2_J0014").ToString
                    End If
                    If dr1("tb2_DIV") = 17 Then
                        sql_up = sql_up + ",J201408 =  " & dr1("tb2_J0014").ToString
                    End If
                    If dr1("tb2_DIV") = 18 Then
                        sql_up = sql_up + ",J201409 =  " & dr1("tb2_J0014").ToString
                    End If

                    ' J0015 fills the J2015 group; with DIV 12 the assignment added is J201503.
                    If dr1("tb2_DIV") = 10 Then
                        sql_up = sql_up + ",J201501 =  " & dr1("tb2_J0015").ToString
                    End If
                    If dr1("tb2_DIV") = 11 Then
                        sql_up = sql_up + ",J201502 =  " & dr1("tb2_J0015").ToString
                    End If
                    If dr1("tb2_DIV") = 12 Then
                        sql_up = sql_up + ",J201503 =  " & dr1("tb2_J0015").ToString
                    End If
                    If dr1("tb2_DIV") = 13 Then
                        sql_up = sql_up + ",J201504 =  " & dr1("tb2_J0015").ToString
                    End If
                    If dr1("tb2_DIV") = 14 Then
                        sql_up = sql_up + ",J201505 =  " & dr1("tb2_J0015").ToString
                    End If
                    If dr1("tb2_DIV") = 15 Then
                        sql_up = sql_up + ",J201506 =  " & dr1("tb2_J0015").ToString
                    End If
                    If dr1("tb2_DIV") = 16 Then
                        sql_up = sql_up + ",J201507 =  " & dr1("tb2_J0015").ToString
                    End If
                    If dr1("tb2_DIV") = 17 Then
                        sql_up = sql_up + ",J201508 =  " & dr1("tb2_J0015").ToString
                    End If
                    If dr1("tb2_DIV") = 18 Then
                        sql_up = sql_up + ",J201509 =  " & dr1("tb2_J0015").ToString
                    End If

                    ' J0016 fills the J2016 group; with DIV 17 the assignment added is J201608.
                    If dr1("tb2_DIV") = 10 Then
                        sql_up = sql_up + ",J201601 =  " & dr1("tb2_J0016").ToString
                    End If
                    If dr1("tb2_DIV") = 11 Then
                        sql_up = sql_up + ",J201602 =  " & dr1("tb2_J0016").ToString
                    End If
                    If dr1("tb2_DIV") = 12 Then
                        sql_up = sql_up + ",J201603 =  " & dr1("tb2_J0016").ToString
                    End If
                    If dr1("tb2_DIV") = 13 Then
                        sql_up = sql_up + ",J201604 =  " & dr1("tb2_J0016").ToString
                    End If
                    If dr1("tb2_DIV") = 14 Then
                        sql_up = sql_up + ",J201605 =  " & dr1("tb2_J0016").ToString
                    End If
                    If dr1("tb2_DIV") = 15 Then
                        sql_up = sql_up + ",J201606 =  " & dr1("tb2_J0016").ToString
                    End If
                    If dr1("tb2_DIV") = 16 Then
                        sql_up = sql_up + ",J201607 =  " & dr1("tb2_J0016").ToString
                    End If
                    If dr1("tb2_DIV") = 17 Then
                        sql_up = sql_up + ",J201608 =  " & dr1("tb2_J0016").ToString
                    End If
                    If dr1("tb2_DIV") = 18 Then
                        sql_up = sql_up + ",J201609 =  " & dr1("tb2_J0016").ToString
                    End If

                    ' J0017 fills the J2017 group; with DIV 15 the assignment added is J201706.
                    If dr1("tb2_DIV") = 10 Then
                        sql_up = sql_up + ",J201701 =  " & dr1("tb2_J0017").ToString
                    End If
                    If dr1("tb2_DIV") = 11 Then
                        sql_up = sql_up + ",J201702 =  " & dr1("tb2_J0017").ToString
                    End If
                    If dr1("tb2_DIV") = 12 Then
                        sql_up = sql_up + ",J201703 =  " & dr1("tb2_J0017").ToString
                    End If
                    If dr1("tb2_DIV") = 13 Then
                        sql_up = sql_up + ",J201704 =  " & dr1("tb2_J0017").ToString
                    End If
                    If dr1("tb2_DIV") = 14 Then
                        sql_up = sql_up + ",J201705 =  " & dr1("tb2_J0017").ToString
                    End If
                    If dr1("tb2_DIV") = 15 Then
                        sql_up = sql_up + ",J201706 =  " & dr1("tb2_J0017").ToString
                    End If
                    If dr1("tb2_DIV") = 16 Then
                        sql_up = sql_up + ",J201707 =  " & dr1("tb2_J0017").ToString
                    End If
                    If dr1("tb2_DIV") = 17 Then
                        sql_up = sql_up + ",J201708 =  " & dr1("tb2_J0017").ToString
                    End If
                    If dr1("tb2_DIV") = 18 Then
                        sql_up = sql_up + ",J201709 =  " & dr1("tb2_J0017").ToString
                    End If

                    ' J0018 fills the J2018 group; with DIV 10 the assignment added is J201801.
                    If dr1("tb2_DIV") = 10 Then
                        sql_up = sql_up + ",J201801 =  " & dr1("tb2_J0018").ToString
                    End If
                    If dr1("tb2_DIV") = 11 Then
                        sql_up = sql_up + ",J201802 =  " & dr1("tb2_J0018").ToString
                    End If
                    If dr1("tb2_DIV") = 12 Then
                        sql_up = sql_up + ",J201803 =  " & dr1("tb2_J0018").ToString
                    End If
                    If dr1("tb2_DIV") = 13 Then
                        sql_up = sql_up + ",J201804 =  " & dr1("tb2_J0018").ToString
                    End If
                    If dr1("tb2_DIV") = 14 Then
                        sql_up = sql_up + ",J201805 =  " & dr1("tb2_J0018").ToString
                    End If
                    If dr1("tb2_DIV") = 15 Then
                        sql_up = sql_up + ",J201806 =  " & dr1("tb2_J0018").ToString
                    End If
                    If dr1("tb2_DIV") = 16 Then
                        sql_up = sql_up + ",J201807 =  " & dr1("tb2_J0018").ToString
                    End If
                    If dr1("tb2_DIV") = 17 Then
                        sql_up = sql_up + ",J201808 =  " & dr1("tb2_J0018").ToString
                    End If
                    If dr1("tb2_DIV") = 18 Then
                        sql_up = sql_up + ",J201809 =  " & dr1("tb2_J0018").ToString
                    End If

                    ' J0019 is the last assignment, so a null here leaves the statement ending in
                    ' "=  " with no comma; the rewrite below appends a comma first so this case
                    ' matches too. Example, DIV 12 with J0018 null and J0019 = 7: the tail
                    ' ",J201803 =  ,J201903 =  7," becomes ",J201803 =  NULL,J201903 =  7," and
                    ' the trim drops the added comma.
                    If dr1("tb2_DIV") = 10 Then
                        sql_up = sql_up + ",J201901 =  " & dr1("tb2_J0019").ToString
                    End If
                    If dr1("tb2_DIV") = 11 Then
                        sql_up = sql_up + ",J201902 =  " & dr1("tb2_J0019").ToString
                    End If
                    If dr1("tb2_DIV") = 12 Then
                        sql_up = sql_up + ",J201903 =  " & dr1("tb2_J0019").ToString
                    End If
                    If dr1("tb2_DIV") = 13 Then
                        sql_up = sql_up + ",J201904 =  " & dr1("tb2_J0019").ToString
                    End If
                    If dr1("tb2_DIV") = 14 Then
                        sql_up = sql_up + ",J201905 =  " & dr1("tb2_J0019").ToString
                    End If
                    If dr1("tb2_DIV") = 15 Then
                        sql_up = sql_up + ",J201906 =  " & dr1("tb2_J0019").ToString
                    End If
                    If dr1("tb2_DIV") = 16 Then
                        sql_up = sql_up + ",J201907 =  " & dr1("tb2_J0019").ToString
                    End If
                    If dr1("tb2_DIV") = 17 Then
                        sql_up = sql_up + ",J201908 =  " & dr1("tb2_J0019").ToString
                    End If
                    If dr1("tb2_DIV") = 18 Then
                        sql_up = sql_up + ",J201909 =  " & dr1("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sql_up = sql_up.Substring(0, nullPos) & (sql_up.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The keys come from the same joined row; NENDO is quoted with doubled quotes,
                    ' while TCD and HCD are inserted as the reader renders them, so they must form
                    ' valid numeric literals.
                    sql_up = sql_up + " where NENDO = " & "'" & Replace(dr1("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & dr1("tb1_TCD") & " and HCD = " & dr1("tb1_HCD") & ";"
                    ' Each UPDATE runs as soon as it is built, while dr1 is still open; this
                    ' method opens no transaction, so updates already run stay in place if a later
                    ' row fails.
                    db.ExecuteSql(sql_up, -1) '実行
                Loop
            End If

            ' Reached only after every row has been read and updated without an exception.
            ret = True

        Catch ex As System.Exception
            ' The method name is prefixed to the message and the original exception kept as the
            ' inner exception; because the error is rethrown, the method never returns False on
            ' failure.
            Throw New Exception("J07022FS6 " & ex.Message, ex)
        Finally
            ' Runs after success and after a rethrow alike, so the reader is released in both
            ' cases; dr1 is still Nothing if the query itself failed.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try

        ' Every normal completion returns True, including the case where no rows matched.
        Return ret
    End Function

End Class

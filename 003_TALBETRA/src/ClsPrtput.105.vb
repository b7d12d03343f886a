' Copies figures from JISY08F41 into JISYFINP2. For each JISYFINP2 row whose NENDO equals gﾈﾝﾄﾞ
' and whose TCD equals gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, it looks for JISY08F41 rows with the same NENDO, TCD and
' HCD and a DIV from 10 to 18, and writes that row's ten values J0010 to J0019 into the JISYFINP2
' column slot chosen by DIV. J07041FS6 reads the join through db.ExecuteSql2 and, while walking
' that reader, builds one UPDATE per joined row and runs it through db.ExecuteSql. Empty J0011 to
' J0019 values are sent as NULL, while J0010 is written as a quoted string. Both globals must hold
' the intended values before the call, since the select reads them directly.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Partial Public Class ClsPrtput

    ''' <summary>
    ''' Runs the joined select once, then issues one UPDATE per joined row. It returns True after
    ''' the loop ends, including when nothing matched, and never returns False, because every
    ''' failure is rethrown from the Catch below.
    ''' </summary>
    Function J07041FS6() As Boolean

        ' Declared outside the Try and set to Nothing so the Finally block can test and dispose it
        ' even when ExecuteSql2 throws before assigning it.
        Dim OdbcDR As OdbcDataReader = Nothing
        ' Stays False unless the whole read-and-update loop completes; it is set to True only as
        ' the last step of the Try.
        Dim ret As Boolean = False
        Dim strsql As String
        ' Rebuilt from scratch for each joined row, so no SET text carries over from one update to
        ' the next.
        Dim strSqlu As String

        ' Every selected column gets a tb1_ or tb2_ alias, so names that exist in both tables,
        ' such as NENDO, can be read unambiguously by alias in the loop.
        strsql = "select "
        strsql &= " tb1.NENDO as tb1_NENDO"
        strsql &= ",tb1.TCD as tb1_TCD"
        strsql &= ",tb1.HCD as tb1_HCD"
        strsql &= ",tb1.J201001 as tb1_J201001"
        strsql &= ",tb1.J201002 as tb1_J201002"
        strsql &= ",tb1.J201003 as tb1_J201003"
        strsql &= ",tb1.J201004 as tb1_J201004"
        strsql &= ",tb1.J201005 as tb1_J201005"
        strsql &= ",tb1.J201006 as tb1_J201006"
        strsql &= ",tb1.J201007 as tb1_J201007"
        strsql &= ",tb1.J201008 as tb1_J201008"
        strsql &= ",tb1.J201009 as tb1_J201009"
        strsql &= ",tb1.J201010 as tb1_J201010"
        strsql &= ",tb1.J201011 as tb1_J201011"
        strsql &= ",tb1.J201012 as tb1_J201012"
        strsql &= ",tb1.J201013 as tb1_J201013"
        strsql &= ",tb1.J201014 as tb1_J201014"
        strsql &= ",tb1.J201015 as tb1_J201015"
        strsql &= ",tb1.J201101 as tb1_J201101"
        strsql &= ",tb1.J201102 as tb1_J201102"
        strsql &= ",tb1.J201103 as tb1_J201103"
        strsql &= ",tb1.J201104 as tb1_J201104"
        strsql &= ",tb1.J201105 as tb1_J201105"
        strsql &= ",tb1.J201106 as tb1_J201106"
        strsql &= ",tb1.J201107 as tb1_J201107"
        strsql &= ",tb1.J201108 as tb1_J201108"
        strsql &= ",tb1.J201109 as tb1_J201109"
        strsql &= ",tb1.J201110 as tb1_J201110"
        strsql &= ",tb1.J201111 as tb1_J201111"
        strsql &= ",tb1.J201112 as tb1_J201112"
        strsql &= ",tb1.J201113 as tb1_J201113"
        strsql &= ",tb1.J201114 as tb1_J201114"
        strsql &= ",tb1.J201115 as tb1_J201115"
        strsql &= ",tb1.J201201 as tb1_J201201"
        strsql &= ",tb1.J201202 as tb1_J201202"
        strsql &= ",tb1.J201203 as tb1_J201203"
        strsql &= ",tb1.J201204 as tb1_J201204"
        strsql &= ",tb1.J201205 as tb1_J201205"
        strsql &= ",tb1.J201206 as tb1_J201206"
        strsql &= ",tb1.J201207 as tb1_J201207"
        strsql &= ",tb1.J201208 as tb1_J201208"
        strsql &= ",tb1.J201209 as tb1_J201209"
        strsql &= ",tb1.J201210 as tb1_J201210"
        strsql &= ",tb1.J201211 as tb1_J201211"
        strsql &= ",tb1.J201212 as tb1_J201212"
        strsql &= ",tb1.J201213 as tb1_J201213"
        strsql &= ",tb1.J201214 as tb1_J201214"
        strsql &= ",tb1.J201215 as tb1_J201215"
        strsql &= ",tb1.J201301 as tb1_J201301"
        strsql &= ",tb1.J201302 as tb1_J201302"
        strsql &= ",tb1.J201303 as tb1_J201303"
        strsql &= ",tb1.J201304 as tb1_J201304"
        strsql &= ",tb1.J201305 as tb1_J201305"
        strsql &= ",tb1.J201306 as tb1_J201306"
        strsql &= ",tb1.J201307 as tb1_J201307"
        strsql &= ",tb1.J201308 as tb1_J201308"
        strsql &= ",tb1.J201309 as tb1_J201309"
        strsql &= ",tb1.J201310 as tb1_J201310"
        strsql &= ",tb1.J201311 as tb1_J201311"
        strsql &= ",tb1.J201312 as tb1_J201312"
        strsql &= ",tb1.J201313 as tb1_J201313"
        strsql &= ",tb1.J201314 as tb1_J201314"
        strsql &= ",tb1.J201315 as tb1_J201315"
        strsql &= ",tb1.J201401 as tb1_J201401"
        strsql &= ",tb1.J201402 as tb1_J201402"
        strsql &= ",tb1.J201403 as tb1_J201403"
        strsql &= ",tb1.J201404 as tb1_J201404"
        strsql &= ",tb1.J201405 as tb1_J201405"
        strsql &= ",tb1.J201406 as tb1_J201406"
        strsql &= ",tb1.J201407 as tb1_J201407"
        strsql &= ",tb1.J201408 as tb1_J201408"
        strsql &= ",tb1.J201409 as tb1_J201409"
        strsql &= ",tb1.J201410 as tb1_J201410"
        strsql &= ",tb1.J201411 as tb1_J201411"
        strsql &= ",tb1.J201412 as tb1_J201412"
        strsql &= ",tb1.J201413 as tb1_J201413"
        strsql &= ",tb1.J201414 as tb1_J201414"
        strsql &= ",tb1.J201415 as tb1_J201415"
        strsql &= ",tb1.J201501 as tb1_J201501"
        strsql &= ",tb1.J201502 as tb1_J201502"
        strsql &= ",tb1.J201503 as tb1_J201503"
        strsql &= ",tb1.J201504 as tb1_J201504"
        strsql &= ",tb1.J201505 as tb1_J201505"
        strsql &= ",tb1.J201506 as tb1_J201506"
        strsql &= ",tb1.J201507 as tb1_J201507"
        strsql &= ",tb1.J201508 as tb1_J201508"
        strsql &= ",tb1.J201509 as tb1_J201509"
        strsql &= ",tb1.J201510 as tb1_J201510"
        strsql &= ",tb1.J201511 as tb1_J201511"
        strsql &= ",tb1.J201512 as tb1_J201512"
        strsql &= ",tb1.J201513 as tb1_J201513"
        strsql &= ",tb1.J201514 as tb1_J201514"
        strsql &= ",tb1.J201515 as tb1_J201515"
        strsql &= ",tb1.J201601 as tb1_J201601"
        strsql &= ",tb1.J201602 as tb1_J201602"
        strsql &= ",tb1.J201603 as tb1_J201603"
        strsql &= ",tb1.J201604 as tb1_J201604"
        strsql &= ",tb1.J201605 as tb1_J201605"
        strsql &= ",tb1.J201606 as tb1_J201606"
        strsql &= ",tb1.J201607 as tb1_J201607"
        strsql &= ",tb1.J201608 as tb1_J201608"
        strsql &= ",tb1.J201609 as tb1_J201609"
        strsql &= ",tb1.J201610 as tb1_J201610"
        strsql &= ",tb1.J201611 as tb1_J201611"
        strsql &= ",tb1.J201612 as tb1_J201612"
        strsql &= ",tb1.J201613 as tb1_J201613"
        strsql &= ",tb1.J201614 as tb1_J201614"
        strsql &= ",tb1.J201615 as tb1_J201615"
        strsql &= ",tb1.J201701 as tb1_J201701"
        strsql &= ",tb1.J201702 as tb1_J201702"
        strsql &= ",tb1.J201703 as tb1_J201703"
        strsql &= ",tb1.J201704 as tb1_J201704"
        strsql &= ",tb1.J201705 as tb1_J201705"
        strsql &= ",tb1.J201706 as tb1_J201706"
        strsql &= ",tb1.J201707 as tb1_J201707"
        strsql &= ",tb1.J201708 as tb1_J201708"
        strsql &= ",tb1.J201709 as tb1_J201709"
        strsql &= ",tb1.J201710 as tb1_J201710"
        strsql &= ",tb1.J201711 as tb1_J201711"
        strsql &= ",tb1.J201712 as tb1_J201712"
        strsql &= ",tb1.J201713 as tb1_J201713"
        strsql &= ",tb1.J201714 as tb1_J201714"
        strsql &= ",tb1.J201715 as tb1_J201715"
        strsql &= ",tb1.J201801 as tb1_J201801"
        strsql &= ",tb1.J201802 as tb1_J201802"
        strsql &= ",tb1.J201803 as tb1_J201803"
        strsql &= ",tb1.J201804 as tb1_J201804"
        strsql &= ",tb1.J201805 as tb1_J201805"
        strsql &= ",tb1.J201806 as tb1_J201806"
        strsql &= ",tb1.J201807 as tb1_J201807"
        strsql &= ",tb1.J201808 as tb1_J201808"
        strsql &= ",tb1.J201809 as tb1_J201809"
        strsql &= ",tb1.J201810 as tb1_J201810"
        strsql &= ",tb1.J201811 as tb1_J201811"
        strsql &= ",tb1.J201812 as tb1_J201812"
        strsql &= ",tb1.J201813 as tb1_J201813"
        strsql &= ",tb1.J201814 as tb1_J201814"
        strsql &= ",tb1.J201815 as tb1_J201815"
        strsql &= ",tb1.J201901 as tb1_J201901"
        strsql &= ",tb1.J201902 as tb1_J201902"
        strsql &= ",tb1.J201903 as tb1_J201903"
        strsql &= ",tb1.J201904 as tb1_J201904"
        strsql &= ",tb1.J201905 as tb1_J201905"
        strsql &= ",tb1.J201906 as tb1_J201906"
        strsql &= ",tb1.J201907 as tb1_J201907"
        strsql &= ",tb1.J201908 as tb1_J201908"
        strsql &= ",tb1.J201909 as tb1_J201909"
        strsql &= ",tb1.J201910 as tb1_J201910"
        strsql &= ",tb1.J201911 as tb1_J201911"
        strsql &= ",tb1.J201912 as tb1_J201912"
        strsql &= ",tb1.J201913 as tb1_J201913"
        strsql &= ",tb1.J201914 as tb1_J201914"
        strsql &= ",tb1.J201915 as tb1_J201915"
        ' DIV picks the JISYFINP2 column slot, and J0010 to J0019 are the ten values copied into
        ' it. The loop reads these eleven tb2 aliases together with tb1_NENDO, tb1_TCD and
        ' tb1_HCD.
        strsql &= ",tb2.DIV as tb2_DIV"
        strsql &= ",tb2.J0010 as tb2_J0010"
        strsql &= ",tb2.J0011 as tb2_J0011"
        strsql &= ",tb2.J0012 as tb2_J0012"
        strsql &= ",tb2.J0013 as tb2_J0013"
        strsql &= ",tb2.J0014 as tb2_J0014"
        strsql &= ",tb2.J0015 as tb2_J0015"
        strsql &= ",tb2.J0016 as tb2_J0016"
        strsql &= ",tb2.J0017 as tb2_J0017"
        strsql &= ",tb2.J0018 as tb2_J0018"
        strsql &= ",tb2.J0019 as tb2_J0019"
        ' JISYFINP2 is both the table read here and the table the loop updates while the reader is
        ' still open.
        strsql &= " from JISYFINP2 as tb1"
        ' The inner join keeps only JISYFINP2 rows that have at least one JISY08F41 row with the
        ' same NENDO, TCD and HCD. A key with several such tb2 rows yields one joined row, and
        ' therefore one UPDATE, per tb2 row.
        strsql &= " inner join JISY08F41 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN is inclusive, so DIV runs from 10 to 18. An integer DIV in this range matches
        ' exactly one branch in each of the ten If groups below, because each group covers exactly
        ' those nine values.
        strsql &= " where tb2.DIV between 10 and 18"
        ' Doubling single quotes keeps gﾈﾝﾄﾞ inside its string literal, but gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes in
        ' unquoted and must therefore render as a number. Ordering by DIV makes the updates run in
        ' ascending DIV order. When two tb2 rows share a key and a DIV, both write the same
        ' columns and the one read later wins.
        strsql &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try

            ' The reader stays open for the whole loop, and each UPDATE is executed while it is
            ' still being read.
            OdbcDR = db.ExecuteSql2(strsql, -1)

            ' When there are no joined rows, nothing is updated, but the method still falls
            ' through and returns True.
            If OdbcDR.HasRows Then

                ' Each Read moves to the next joined row. Every value used below comes from the
                ' current row, so the update must be fully built and run before the next Read.
                While OdbcDR.Read
                    ' Each update starts by setting NENDO to its own value. This gives the SET
                    ' list a first item, so every later assignment can simply begin with a comma.
                    strSqlu = "UPDATE JISYFINP2 SET "
                    ' NENDO is taken from tb1 with quotes doubled, the same escaping used for the
                    ' select's year filter.
                    strSqlu += " NENDO =  " & "'" & Replace(OdbcDR("tb1_NENDO").ToString, "'", "''") & "'"
                    ' In the first group, DIV 10 to 18 selects suffix 01 to 09 of J2010xx; for
                    ' example, DIV 13 writes J201004. J0010 goes in as a quoted string with its
                    ' quotes doubled, so an empty or NULL value is stored as an empty string
                    ' rather than NULL. Option Strict Off lets the reader's Object be compared
                    ' with an integer here.
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSqlu += ",J201001 =  " & "'" & Replace(OdbcDR("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSqlu += ",J201002 =  " & "'" & Replace(OdbcDR("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSqlu += ",J201003 =  " & "'" & Replace(OdbcDR("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSqlu += ",J201004 =  " & "'" & Replace(OdbcDR("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSqlu += ",J201005 =  " & "'" & Replace(OdbcDR("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSqlu += ",J201006 =  " & "'" & Replace(OdbcDR("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If OdbcDR("tb2_DIV") = 16 Then
                        strSqlu += ",J201007 =  " & "'" & Replace(OdbcDR("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If OdbcDR("tb2_DIV") = 17 Then
                        strSqlu += ",J201008 =  " & "'" & Replace(OdbcDR("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If OdbcDR("tb2_DIV") = 18 Then
                        strSqlu += ",J201009 =  " & "'" & Replace(OdbcDR("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    ' Marks where the numeric assignments begin. The NULL rewrite after the last
                    ' group then touches only the J2011xx to J2019xx part and never the quoted
                    ' J2010xx value.
                    Dim nullPos As Integer = strSqlu.Length
                    If OdbcDR("tb2_DIV") = 10 Then
                        ' The remaining nine groups follow the first group's DIV-to-suffix rule:
                        ' tb2's J001k lands in J201k plus the two-digit suffix, so DIV 10 with
                        ' J0011 writes J201101. These values are appended unquoted, so they must
                        ' render as SQL numbers; a NULL renders as nothing and is patched later.
                        strSqlu += ",J201101 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSqlu += ",J201102 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSqlu += ",J201103 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSqlu += ",J201104 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSqlu += ",J201105 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSqlu += ",J201106 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 16 Then
                        strSqlu += ",J201107 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 17 Then
                        strSqlu += ",J201108 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 18 Then
                        strSqlu += ",J201109 =  " & OdbcDR("tb2_J0011").ToString
                    End If


                    ' J0012 feeds the J2012xx column of the DIV's slot; with DIV 18 this is
                    ' J201209.
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSqlu += ",J201201 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSqlu += ",J201202 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSqlu += ",J201203 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSqlu += ",J201204 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSqlu += ",J201205 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSqlu += ",J201206 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 16 Then
                        strSqlu += ",J201207 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 17 Then
                        strSqlu += ",J201208 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 18 Then
                        strSqlu += ",J201209 =  " & OdbcDR("tb2_J0012").ToString
                    End If

                    ' J0013 feeds the J2013xx column; DIV 11 writes J201302.
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSqlu += ",J201301 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSqlu += ",J201302 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSqlu += ",J201303 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSqlu += ",J201304 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSqlu += ",J201305 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSqlu += ",J201306 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 16 Then
                        strSqlu += ",J201307 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 17 Then
                        strSqlu += ",J201308 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 18 Then
                        strSqlu += ",J201309 =  " & OdbcDR("tb2_J0013").ToString
                    End If

                    ' J0014 feeds the J2014xx column; DIV 14 writes J201405.
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSqlu += ",J201401 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSqlu += ",J201402 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSqlu += ",J201403 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSqlu += ",J201404 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSqlu += ",J201405 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSqlu += ",J201406 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 16 Then
                        strSqlu += ",J201407 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 17 Then
                        strSqlu += ",J201408 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 18 Then
                        strSqlu += ",J201409 =  " & OdbcDR("tb2_J0014").ToString
                    End If

                    ' J0015 feeds the J2015xx column; DIV 15 writes J201506.
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSqlu += ",J201501 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSqlu += ",J201502 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSqlu += ",J201503 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSqlu += ",J201504 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSqlu += ",J201505 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSqlu += ",J201506 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 16 Then
                        strSqlu += ",J201507 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 17 Then
                        strSqlu += ",J201508 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 18 Then
                        strSqlu += ",J201509 =  " & OdbcDR("tb2_J0015").ToString
                    End If

                    ' J0016 feeds the J2016xx column; DIV 16 writes J201607.
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSqlu += ",J201601 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSqlu += ",J201602 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSqlu += ",J201603 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSqlu += ",J201604 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSqlu += ",J201605 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSqlu += ",J201606 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 16 Then
                        strSqlu += ",J201607 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 17 Then
                        strSqlu += ",J201608 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 18 Then
                        strSqlu += ",J201609 =  " & OdbcDR("tb2_J0016").ToString
                    End If

                    ' J0017 feeds the J2017xx column; DIV 17 writes J201708.
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSqlu += ",J201701 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSqlu += ",J201702 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSqlu += ",J201703 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSqlu += ",J201704 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSqlu += ",J201705 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSqlu += ",J201706 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 16 Then
                        strSqlu += ",J201707 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 17 Then
                        strSqlu += ",J201708 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 18 Then
                        strSqlu += ",J201709 =  " & OdbcDR("tb2_J0017").ToString
                    End If

                    ' J0018 feeds the J2018xx column; DIV 12 writes J201803.
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSqlu += ",J201801 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSqlu += ",J201802 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSqlu += ",J201803 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSqlu += ",J201804 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSqlu += ",J201805 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSqlu += ",J201806 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 16 Then
                        strSqlu += ",J201807 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 17 Then
                        strSqlu += ",J201808 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 18 Then
                        strSqlu += ",J201809 =  " & OdbcDR("tb2_J0018").ToString
                    End If

                    ' J0019 feeds the J2019xx column; DIV 10 writes J201901. After this last
                    ' group, the SET list holds NENDO, one J2010xx assignment and nine numeric
                    ' assignments.
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSqlu += ",J201901 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSqlu += ",J201902 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSqlu += ",J201903 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSqlu += ",J201904 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSqlu += ",J201905 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSqlu += ",J201906 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 16 Then
                        strSqlu += ",J201907 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 17 Then
                        strSqlu += ",J201908 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    ' Take DIV 12 with J0012 NULL and J0019 equal to 7: the numeric part contains
                    ' ",J201203 =  ," and ends with ",J201903 =  7". The rewrite below appends a
                    ' comma, turns "J201203 =  ," into "J201203 =  NULL," and then trims the
                    ' trailing comma, leaving a valid list. The appended comma also lets an empty
                    ' J2019xx, the last item, be caught the same way.
                    If OdbcDR("tb2_DIV") = 18 Then
                        strSqlu += ",J201909 =  " & OdbcDR("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSqlu = strSqlu.Substring(0, nullPos) & (strSqlu.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The UPDATE targets rows by the same NENDO, TCD and HCD that formed this
                    ' joined row, all taken from tb1. NENDO is quoted with its quotes doubled, as
                    ' in the select.
                    strSqlu += " where NENDO = '" & Replace(OdbcDR("tb1_NENDO").ToString, "'", "''") & "'"
                    ' TCD and HCD are appended unquoted through implicit conversion, so they must
                    ' render as numbers in SQL.
                    strSqlu += " and TCD = " & OdbcDR("tb1_TCD")
                    strSqlu += " and HCD = " & OdbcDR("tb1_HCD") & ";"
                    ' Each statement runs at once, before the reader advances. If one fails, the
                    ' remaining rows are skipped, and this method does not undo the updates
                    ' already made.
                    db.ExecuteSql(strSqlu, -1)


                End While

            End If

            ' Reached only after every joined row has been processed, or when there were none.
            ret = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so callers can see where the failure happened. This is why the False
            ' default is never returned.
            Throw New Exception("J07041FS6 " & ex.Message, ex)

        Finally
            ' Runs on success and failure alike, so the reader is released even when an UPDATE
            ' throws partway through the loop.
            If OdbcDR IsNot Nothing Then
                OdbcDR.Dispose()
            End If

        End Try
        ' Reached only after the Try has succeeded, so the value returned here is True.
        Return ret

    End Function

End Class

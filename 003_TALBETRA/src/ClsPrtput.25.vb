' Copies values from JISY08F11B rows whose DIV lies in 16 to 30 into the matching JISYFINP2
' records, for the NENDO value gﾈﾝﾄﾞ and the TCD value gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Each DIV is spread into its
' own column slot. J07016FS6 runs one joined SELECT. It then reads the result one row at a time,
' and for each row builds and runs one UPDATE whose target columns are chosen by that row's DIV,
' so the reader's rows drive the writes in order. SqlText is the shared helper that prepares every
' value placed inside single quotes. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and db must be ready before the call,
' because the query text and both database calls depend on them.
Option Explicit On
Option Strict Off

Imports System.Data.Odbc

Imports VB = Microsoft.VisualBasic
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports text = iTextSharp.text
Imports System


Partial Public Class ClsPrtput

    ' '=============================================================================
    ' '機能：事業所のレコードを読込
    ' '
    ' '戻値：　True=正常終了
    ' '
    ' '=============================================================================
    Public Function J07016FS6() As Boolean

        ' The reader is declared outside the Try so that the Finally block can dispose it. If
        ' ExecuteSql2 throws, the reader is still Nothing, and the IsNot Nothing check skips
        ' disposal.
        Dim reader As OdbcDataReader = Nothing

        ' The result starts as False and is set to True only after the loop finishes. Any
        ' exception is caught and thrown again, so a failure reaches the caller as an exception,
        ' never as a False return value.
        J07016FS6 = False

        ' strSQL first holds the SELECT. Inside the loop it is overwritten with each row's UPDATE.
        ' This is possible because the SELECT text is not used again once ExecuteSql2 has returned
        ' the reader.
        Dim strSQL As String = ""
        strSQL = "select "
        ' Every column gets an alias with its table prefix (tb1_ or tb2_), so that columns from
        ' both joined tables have unique names in the reader. The loop looks values up by these
        ' aliases, so renaming an alias here means changing the matching reader(...) lookup as
        ' well.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        ' The tb1 columns come in ten groups, J2010 to J2019 and then J2161. Each group has
        ' fifteen members ending in a two-digit slot from 01 to 15. The UPDATE below writes slot
        ' DIV minus 15 of every group, so DIV 16 fills slot 01 and DIV 30 fills slot 15.
        strSQL += ",tb1.J201001 as tb1_J201001"
        strSQL += ",tb1.J201002 as tb1_J201002"
        strSQL += ",tb1.J201003 as tb1_J201003"
        strSQL += ",tb1.J201004 as tb1_J201004"
        strSQL += ",tb1.J201005 as tb1_J201005"
        strSQL += ",tb1.J201006 as tb1_J201006"
        strSQL += ",tb1.J201007 as tb1_J201007"
        strSQL += ",tb1.J201008 as tb1_J201008"
        strSQL += ",tb1.J201009 as tb1_J201009"
        strSQL += ",tb1.J201010 as tb1_J201010"
        strSQL += ",tb1.J201011 as tb1_J201011"
        strSQL += ",tb1.J201012 as tb1_J201012"
        strSQL += ",tb1.J201013 as tb1_J201013"
        strSQL += ",tb1.J201014 as tb1_J201014"
        strSQL += ",tb1.J201015 as tb1_J201015"
        ' The J2011 group's slots 01 to 15 receive tb2 J0011, one slot for each DIV from 16 to 30.
        strSQL += ",tb1.J201101 as tb1_J201101"
        strSQL += ",tb1.J201102 as tb1_J201102"
        strSQL += ",tb1.J201103 as tb1_J201103"
        strSQL += ",tb1.J201104 as tb1_J201104"
        strSQL += ",tb1.J201105 as tb1_J201105"
        strSQL += ",tb1.J201106 as tb1_J201106"
        strSQL += ",tb1.J201107 as tb1_J201107"
        strSQL += ",tb1.J201108 as tb1_J201108"
        strSQL += ",tb1.J201109 as tb1_J201109"
        strSQL += ",tb1.J201110 as tb1_J201110"
        strSQL += ",tb1.J201111 as tb1_J201111"
        strSQL += ",tb1.J201112 as tb1_J201112"
        strSQL += ",tb1.J201113 as tb1_J201113"
        strSQL += ",tb1.J201114 as tb1_J201114"
        strSQL += ",tb1.J201115 as tb1_J201115"
        ' The J2012 group is filled from J0012 with the same slot rule.
        strSQL += ",tb1.J201201 as tb1_J201201"
        strSQL += ",tb1.J201202 as tb1_J201202"
        strSQL += ",tb1.J201203 as tb1_J201203"
        strSQL += ",tb1.J201204 as tb1_J201204"
        strSQL += ",tb1.J201205 as tb1_J201205"
        strSQL += ",tb1.J201206 as tb1_J201206"
        strSQL += ",tb1.J201207 as tb1_J201207"
        strSQL += ",tb1.J201208 as tb1_J201208"
        strSQL += ",tb1.J201209 as tb1_J201209"
        strSQL += ",tb1.J201210 as tb1_J201210"
        strSQL += ",tb1.J201211 as tb1_J201211"
        strSQL += ",tb1.J201212 as tb1_J201212"
        strSQL += ",tb1.J201213 as tb1_J201213"
        strSQL += ",tb1.J201214 as tb1_J201214"
        strSQL += ",tb1.J201215 as tb1_J201215"
        ' The J2013 group is filled from J0013.
        strSQL += ",tb1.J201301 as tb1_J201301"
        strSQL += ",tb1.J201302 as tb1_J201302"
        strSQL += ",tb1.J201303 as tb1_J201303"
        strSQL += ",tb1.J201304 as tb1_J201304"
        strSQL += ",tb1.J201305 as tb1_J201305"
        strSQL += ",tb1.J201306 as tb1_J201306"
        strSQL += ",tb1.J201307 as tb1_J201307"
        strSQL += ",tb1.J201308 as tb1_J201308"
        strSQL += ",tb1.J201309 as tb1_J201309"
        strSQL += ",tb1.J201310 as tb1_J201310"
        strSQL += ",tb1.J201311 as tb1_J201311"
        strSQL += ",tb1.J201312 as tb1_J201312"
        strSQL += ",tb1.J201313 as tb1_J201313"
        strSQL += ",tb1.J201314 as tb1_J201314"
        strSQL += ",tb1.J201315 as tb1_J201315"
        ' The J2014 group is filled from J0014.
        strSQL += ",tb1.J201401 as tb1_J201401"
        strSQL += ",tb1.J201402 as tb1_J201402"
        strSQL += ",tb1.J201403 as tb1_J201403"
        strSQL += ",tb1.J201404 as tb1_J201404"
        strSQL += ",tb1.J201405 as tb1_J201405"
        strSQL += ",tb1.J201406 as tb1_J201406"
        strSQL += ",tb1.J201407 as tb1_J201407"
        strSQL += ",tb1.J201408 as tb1_J201408"
        strSQL += ",tb1.J201409 as tb1_J201409"
        strSQL += ",tb1.J201410 as tb1_J201410"
        strSQL += ",tb1.J201411 as tb1_J201411"
        strSQL += ",tb1.J201412 as tb1_J201412"
        strSQL += ",tb1.J201413 as tb1_J201413"
        strSQL += ",tb1.J201414 as tb1_J201414"
        strSQL += ",tb1.J201415 as tb1_J201415"
        ' The J2015 group is filled from J0015.
        strSQL += ",tb1.J201501 as tb1_J201501"
        strSQL += ",tb1.J201502 as tb1_J201502"
        strSQL += ",tb1.J201503 as tb1_J201503"
        strSQL += ",tb1.J201504 as tb1_J201504"
        strSQL += ",tb1.J201505 as tb1_J201505"
        strSQL += ",tb1.J201506 as tb1_J201506"
        strSQL += ",tb1.J201507 as tb1_J201507"
        strSQL += ",tb1.J201508 as tb1_J201508"
        strSQL += ",tb1.J201509 as tb1_J201509"
        strSQL += ",tb1.J201510 as tb1_J201510"
        strSQL += ",tb1.J201511 as tb1_J201511"
        strSQL += ",tb1.J201512 as tb1_J201512"
        strSQL += ",tb1.J201513 as tb1_J201513"
        strSQL += ",tb1.J201514 as tb1_J201514"
        strSQL += ",tb1.J201515 as tb1_J201515"
        ' The J2016 group is filled from J0016.
        strSQL += ",tb1.J201601 as tb1_J201601"
        strSQL += ",tb1.J201602 as tb1_J201602"
        strSQL += ",tb1.J201603 as tb1_J201603"
        strSQL += ",tb1.J201604 as tb1_J201604"
        strSQL += ",tb1.J201605 as tb1_J201605"
        strSQL += ",tb1.J201606 as tb1_J201606"
        strSQL += ",tb1.J201607 as tb1_J201607"
        strSQL += ",tb1.J201608 as tb1_J201608"
        strSQL += ",tb1.J201609 as tb1_J201609"
        strSQL += ",tb1.J201610 as tb1_J201610"
        strSQL += ",tb1.J201611 as tb1_J201611"
        strSQL += ",tb1.J201612 as tb1_J201612"
        strSQL += ",tb1.J201613 as tb1_J201613"
        strSQL += ",tb1.J201614 as tb1_J201614"
        strSQL += ",tb1.J201615 as tb1_J201615"
        ' The J2017 group is filled from J0017.
        strSQL += ",tb1.J201701 as tb1_J201701"
        strSQL += ",tb1.J201702 as tb1_J201702"
        strSQL += ",tb1.J201703 as tb1_J201703"
        strSQL += ",tb1.J201704 as tb1_J201704"
        strSQL += ",tb1.J201705 as tb1_J201705"
        strSQL += ",tb1.J201706 as tb1_J201706"
        strSQL += ",tb1.J201707 as tb1_J201707"
        strSQL += ",tb1.J201708 as tb1_J201708"
        strSQL += ",tb1.J201709 as tb1_J201709"
        strSQL += ",tb1.J201710 as tb1_J201710"
        strSQL += ",tb1.J201711 as tb1_J201711"
        strSQL += ",tb1.J201712 as tb1_J201712"
        strSQL += ",tb1.J201713 as tb1_J201713"
        strSQL += ",tb1.J201714 as tb1_J201714"
        strSQL += ",tb1.J201715 as tb1_J201715"
        ' The J2018 group is filled from J0018.
        strSQL += ",tb1.J201801 as tb1_J201801"
        strSQL += ",tb1.J201802 as tb1_J201802"
        strSQL += ",tb1.J201803 as tb1_J201803"
        strSQL += ",tb1.J201804 as tb1_J201804"
        strSQL += ",tb1.J201805 as tb1_J201805"
        strSQL += ",tb1.J201806 as tb1_J201806"
        strSQL += ",tb1.J201807 as tb1_J201807"
        strSQL += ",tb1.J201808 as tb1_J201808"
        strSQL += ",tb1.J201809 as tb1_J201809"
        strSQL += ",tb1.J201810 as tb1_J201810"
        strSQL += ",tb1.J201811 as tb1_J201811"
        strSQL += ",tb1.J201812 as tb1_J201812"
        strSQL += ",tb1.J201813 as tb1_J201813"
        strSQL += ",tb1.J201814 as tb1_J201814"
        strSQL += ",tb1.J201815 as tb1_J201815"
        ' The J2019 group is filled from J0019.
        strSQL += ",tb1.J201901 as tb1_J201901"
        strSQL += ",tb1.J201902 as tb1_J201902"
        strSQL += ",tb1.J201903 as tb1_J201903"
        strSQL += ",tb1.J201904 as tb1_J201904"
        strSQL += ",tb1.J201905 as tb1_J201905"
        strSQL += ",tb1.J201906 as tb1_J201906"
        strSQL += ",tb1.J201907 as tb1_J201907"
        strSQL += ",tb1.J201908 as tb1_J201908"
        strSQL += ",tb1.J201909 as tb1_J201909"
        strSQL += ",tb1.J201910 as tb1_J201910"
        strSQL += ",tb1.J201911 as tb1_J201911"
        strSQL += ",tb1.J201912 as tb1_J201912"
        strSQL += ",tb1.J201913 as tb1_J201913"
        strSQL += ",tb1.J201914 as tb1_J201914"
        strSQL += ",tb1.J201915 as tb1_J201915"
        ' The J2161 group is filled from J0161, the last of the ten copied values. Its suffix has
        ' the same two-digit slot meaning as the J201xx groups.
        strSQL += ",tb1.J216101 as tb1_J216101"
        strSQL += ",tb1.J216102 as tb1_J216102"
        strSQL += ",tb1.J216103 as tb1_J216103"
        strSQL += ",tb1.J216104 as tb1_J216104"
        strSQL += ",tb1.J216105 as tb1_J216105"
        strSQL += ",tb1.J216106 as tb1_J216106"
        strSQL += ",tb1.J216107 as tb1_J216107"
        strSQL += ",tb1.J216108 as tb1_J216108"
        strSQL += ",tb1.J216109 as tb1_J216109"
        strSQL += ",tb1.J216110 as tb1_J216110"
        strSQL += ",tb1.J216111 as tb1_J216111"
        strSQL += ",tb1.J216112 as tb1_J216112"
        strSQL += ",tb1.J216113 as tb1_J216113"
        strSQL += ",tb1.J216114 as tb1_J216114"
        strSQL += ",tb1.J216115 as tb1_J216115"
        ' DIV picks the slot that a row fills. J0010 to J0019 and J0161 are the ten tb2 values
        ' copied into the ten tb1 groups, one value per group.
        strSQL += ",tb2.DIV as tb2_DIV"
        ' J0010 is the only source value written back as a quoted string. The other nine are
        ' written unquoted.
        strSQL += ",tb2.J0010 as tb2_J0010"
        strSQL += ",tb2.J0011 as tb2_J0011"
        strSQL += ",tb2.J0012 as tb2_J0012"
        strSQL += ",tb2.J0013 as tb2_J0013"
        strSQL += ",tb2.J0014 as tb2_J0014"
        strSQL += ",tb2.J0015 as tb2_J0015"
        strSQL += ",tb2.J0016 as tb2_J0016"
        strSQL += ",tb2.J0017 as tb2_J0017"
        strSQL += ",tb2.J0018 as tb2_J0018"
        strSQL += ",tb2.J0019 as tb2_J0019"
        strSQL += ",tb2.J0161 as tb2_J0161"
        ' JISYFINP2 is both the source of the key columns read here and the table that the loop
        ' updates.
        strSQL += " from JISYFINP2 as tb1"
        ' The join matches on all three of NENDO, TCD and HCD. The UPDATE's WHERE reuses these
        ' same three tb1 values, so it reaches the record each row was joined with. When several
        ' tb2 rows with different DIV values share one key, they pair with the same tb1 record,
        ' and each fills a different slot of it.
        strSQL += " inner join JISY08F11B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN includes both ends, so DIV 16 and DIV 30 are both selected, which gives fifteen
        ' slots. A DIV outside this range would match none of the If blocks, and its UPDATE would
        ' only set NENDO to itself.
        strSQL += " where tb2.DIV between 16 and 30"
        ' NENDO is compared as a quoted string escaped by SqlText. TCD is spliced in unquoted
        ' through ToString, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must render as a bare numeric literal. Ordering by
        ' DIV makes the UPDATEs run in ascending DIV order across all matched keys.
        strSQL += " and tb1.NENDO = '" & SqlText(gﾈﾝﾄﾞ) & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' Every step, from running the query to the last UPDATE, is inside this Try, so any
        ' failure is reported through the single Catch below.
        Try

            ' The reader returned here is read forward only, once, by the While loop. Each of its
            ' rows is consumed before the next UPDATE is built.
            reader = db.ExecuteSql2(strSQL, -1)

            ' When there are no joined rows the loop is skipped and the function still returns
            ' True. An empty match therefore counts as success and writes nothing.
            If reader.HasRows Then
                ' Each Read advances to one joined row. That row produces exactly one UPDATE,
                ' which is run before the next row is read.
                While reader.Read
                    ' The SET list always starts with NENDO assigned its own value, so it is never
                    ' empty. Every assignment appended after it can then begin with a comma,
                    ' whichever DIV is present.
                    strSQL = "UPDATE JISYFINP2 SET "
                    ' The NENDO value goes through SqlText because it sits between single quotes.
                    ' A quote inside it is therefore doubled rather than ending the literal.
                    strSQL += " NENDO =  " & "'" + SqlText(reader("tb1_NENDO")) + "'"

                    ' With Option Strict Off, reader("tb2_DIV"), an Object, is compared with an
                    ' integer through late binding. The fifteen tests in each group cannot both be
                    ' true, so each group appends exactly one assignment for a DIV from 16 to 30.
                    ' Example: DIV 16 writes J201001 and DIV 30 writes J201015.
                    If reader("tb2_DIV") = 16 Then
                        ' J0010 is wrapped in quotes and passed through SqlText. A NULL J0010
                        ' therefore becomes the empty literal '' and not NULL, because this
                        ' assignment lies before nullPos and the NULL rewrite never scans it.
                        strSQL += ",J201001 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 17 Then
                        strSQL += ",J201002 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 18 Then
                        strSQL += ",J201003 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 19 Then
                        strSQL += ",J201004 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 20 Then
                        strSQL += ",J201005 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 21 Then
                        strSQL += ",J201006 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 22 Then
                        strSQL += ",J201007 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 23 Then
                        strSQL += ",J201008 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 24 Then
                        strSQL += ",J201009 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 25 Then
                        ' For DIV 25 the slot is 25 minus 15, which is 10, so J0010 goes to
                        ' J201010.
                        strSQL += ",J201010 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 26 Then
                        strSQL += ",J201011 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 27 Then
                        strSQL += ",J201012 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 28 Then
                        strSQL += ",J201013 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 29 Then
                        strSQL += ",J201014 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If
                    If reader("tb2_DIV") = 30 Then
                        strSQL += ",J201015 =  " & "'" + SqlText(reader("tb2_J0010")) + "'"
                    End If

                    ' nullPos records where the unquoted numeric assignments begin. The NULL
                    ' rewrite further down works only on the text after this point. The NENDO and
                    ' J0010 assignments before it are left exactly as built.
                    Dim nullPos As Integer = strSQL.Length
                    ' J0011 to J0019 and J0161 are appended without quotes, as their ToString
                    ' text, so that text must already be valid SQL. A DBNull renders as an empty
                    ' string and leaves "=  " with nothing after it. Example: DIV 18 with J0011 =
                    ' 7 appends ",J201103 =  7".
                    If reader("tb2_DIV") = 16 Then
                        strSQL += ",J201101 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        strSQL += ",J201102 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        strSQL += ",J201103 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 19 Then
                        strSQL += ",J201104 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 20 Then
                        strSQL += ",J201105 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 21 Then
                        strSQL += ",J201106 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 22 Then
                        strSQL += ",J201107 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 23 Then
                        strSQL += ",J201108 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 24 Then
                        strSQL += ",J201109 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 25 Then
                        strSQL += ",J201110 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 26 Then
                        strSQL += ",J201111 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 27 Then
                        strSQL += ",J201112 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 28 Then
                        strSQL += ",J201113 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 29 Then
                        strSQL += ",J201114 =  " + reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 30 Then
                        strSQL += ",J201115 =  " + reader("tb2_J0011").ToString
                    End If

                    ' The J2012 group follows the same slot rule. For DIV 25 the slot is 25 minus
                    ' 15, which is 10, so J0012 goes to J201210.
                    If reader("tb2_DIV") = 16 Then
                        strSQL += ",J201201 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        strSQL += ",J201202 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        strSQL += ",J201203 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 19 Then
                        strSQL += ",J201204 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 20 Then
                        strSQL += ",J201205 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 21 Then
                        strSQL += ",J201206 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 22 Then
                        strSQL += ",J201207 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 23 Then
                        strSQL += ",J201208 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 24 Then
                        strSQL += ",J201209 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 25 Then
                        strSQL += ",J201210 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 26 Then
                        strSQL += ",J201211 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 27 Then
                        strSQL += ",J201212 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 28 Then
                        strSQL += ",J201213 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 29 Then
                        strSQL += ",J201214 =  " + reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 30 Then
                        strSQL += ",J201215 =  " + reader("tb2_J0012").ToString
                    End If

                    ' The J2013 group is filled from J0013. DIV 16 writes J201301 and DIV 17
                    ' writes J201302.
                    If reader("tb2_DIV") = 16 Then
                        strSQL += ",J201301 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        strSQL += ",J201302 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        strSQL += ",J201303 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 19 Then
                        strSQL += ",J201304 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 20 Then
                        strSQL += ",J201305 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 21 Then
                        strSQL += ",J201306 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 22 Then
                        strSQL += ",J201307 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 23 Then
                        strSQL += ",J201308 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 24 Then
                        strSQL += ",J201309 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 25 Then
                        strSQL += ",J201310 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 26 Then
                        strSQL += ",J201311 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 27 Then
                        strSQL += ",J201312 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 28 Then
                        strSQL += ",J201313 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 29 Then
                        strSQL += ",J201314 =  " + reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 30 Then
                        strSQL += ",J201315 =  " + reader("tb2_J0013").ToString
                    End If

                    ' The J2014 group is filled from J0014. DIV 30 reaches the last slot, J201415.
                    If reader("tb2_DIV") = 16 Then
                        strSQL += ",J201401 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        strSQL += ",J201402 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        strSQL += ",J201403 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 19 Then
                        strSQL += ",J201404 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 20 Then
                        strSQL += ",J201405 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 21 Then
                        strSQL += ",J201406 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 22 Then
                        strSQL += ",J201407 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 23 Then
                        strSQL += ",J201408 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 24 Then
                        strSQL += ",J201409 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 25 Then
                        strSQL += ",J201410 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 26 Then
                        strSQL += ",J201411 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 27 Then
                        strSQL += ",J201412 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 28 Then
                        strSQL += ",J201413 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 29 Then
                        strSQL += ",J201414 =  " + reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 30 Then
                        strSQL += ",J201415 =  " + reader("tb2_J0014").ToString
                    End If

                    ' The J2015 group is filled from J0015. For DIV 20 the slot is 20 minus 15,
                    ' which is 5, so the target is J201505.
                    If reader("tb2_DIV") = 16 Then
                        strSQL += ",J201501 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        strSQL += ",J201502 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        strSQL += ",J201503 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 19 Then
                        strSQL += ",J201504 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 20 Then
                        strSQL += ",J201505 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 21 Then
                        strSQL += ",J201506 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 22 Then
                        strSQL += ",J201507 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 23 Then
                        strSQL += ",J201508 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 24 Then
                        strSQL += ",J201509 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 25 Then
                        strSQL += ",J201510 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 26 Then
                        strSQL += ",J201511 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 27 Then
                        strSQL += ",J201512 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 28 Then
                        strSQL += ",J201513 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 29 Then
                        strSQL += ",J201514 =  " + reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 30 Then
                        strSQL += ",J201515 =  " + reader("tb2_J0015").ToString
                    End If

                    ' Each numeric assignment must keep exactly two spaces after the equals sign.
                    ' The NULL rewrite searches for "=  ," with two spaces, so changing the
                    ' spacing here would leave an empty value as invalid SQL and not turn it into
                    ' NULL.
                    If reader("tb2_DIV") = 16 Then
                        strSQL += ",J201601 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        strSQL += ",J201602 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        strSQL += ",J201603 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 19 Then
                        strSQL += ",J201604 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 20 Then
                        strSQL += ",J201605 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 21 Then
                        strSQL += ",J201606 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 22 Then
                        strSQL += ",J201607 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 23 Then
                        strSQL += ",J201608 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 24 Then
                        strSQL += ",J201609 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 25 Then
                        strSQL += ",J201610 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 26 Then
                        strSQL += ",J201611 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 27 Then
                        strSQL += ",J201612 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 28 Then
                        strSQL += ",J201613 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 29 Then
                        strSQL += ",J201614 =  " + reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 30 Then
                        strSQL += ",J201615 =  " + reader("tb2_J0016").ToString
                    End If

                    ' The J2017 group is filled from J0017. An empty J0017 for DIV 22 leaves
                    ' ",J201707 =  ", which the later rewrite turns into ",J201707 =  NULL".
                    If reader("tb2_DIV") = 16 Then
                        strSQL += ",J201701 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        strSQL += ",J201702 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        strSQL += ",J201703 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 19 Then
                        strSQL += ",J201704 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 20 Then
                        strSQL += ",J201705 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 21 Then
                        strSQL += ",J201706 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 22 Then
                        strSQL += ",J201707 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 23 Then
                        strSQL += ",J201708 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 24 Then
                        strSQL += ",J201709 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 25 Then
                        strSQL += ",J201710 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 26 Then
                        strSQL += ",J201711 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 27 Then
                        strSQL += ",J201712 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 28 Then
                        strSQL += ",J201713 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 29 Then
                        strSQL += ",J201714 =  " + reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 30 Then
                        strSQL += ",J201715 =  " + reader("tb2_J0017").ToString
                    End If

                    ' The J2018 group is filled from J0018. Only the appended text depends on DIV;
                    ' the column list itself is fixed by these tests.
                    If reader("tb2_DIV") = 16 Then
                        strSQL += ",J201801 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        strSQL += ",J201802 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        strSQL += ",J201803 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 19 Then
                        strSQL += ",J201804 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 20 Then
                        strSQL += ",J201805 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 21 Then
                        strSQL += ",J201806 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 22 Then
                        strSQL += ",J201807 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 23 Then
                        strSQL += ",J201808 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 24 Then
                        strSQL += ",J201809 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 25 Then
                        strSQL += ",J201810 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 26 Then
                        strSQL += ",J201811 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 27 Then
                        strSQL += ",J201812 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 28 Then
                        strSQL += ",J201813 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 29 Then
                        strSQL += ",J201814 =  " + reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 30 Then
                        strSQL += ",J201815 =  " + reader("tb2_J0018").ToString
                    End If

                    ' The J2019 group is filled from J0019. DIV 29 gives slot 14, so the target is
                    ' J201914.
                    If reader("tb2_DIV") = 16 Then
                        strSQL += ",J201901 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        strSQL += ",J201902 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        strSQL += ",J201903 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 19 Then
                        strSQL += ",J201904 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 20 Then
                        strSQL += ",J201905 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 21 Then
                        strSQL += ",J201906 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 22 Then
                        strSQL += ",J201907 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 23 Then
                        strSQL += ",J201908 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 24 Then
                        strSQL += ",J201909 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 25 Then
                        strSQL += ",J201910 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 26 Then
                        strSQL += ",J201911 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 27 Then
                        strSQL += ",J201912 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 28 Then
                        strSQL += ",J201913 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 29 Then
                        strSQL += ",J201914 =  " + reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 30 Then
                        strSQL += ",J201915 =  " + reader("tb2_J0019").ToString
                    End If

                    ' The J2161 group is the last one appended, so its assignment ends the string.
                    ' The rewrite adds a comma first so that an empty final value is also matched,
                    ' then TrimEnd removes the comma. Example: ",J216103 =  " becomes ",J216103 =
                    ' ," then ",J216103 =  NULL," and finally ",J216103 =  NULL".
                    If reader("tb2_DIV") = 16 Then
                        strSQL += ",J216101 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 17 Then
                        strSQL += ",J216102 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 18 Then
                        strSQL += ",J216103 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 19 Then
                        strSQL += ",J216104 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 20 Then
                        strSQL += ",J216105 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 21 Then
                        strSQL += ",J216106 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 22 Then
                        strSQL += ",J216107 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 23 Then
                        strSQL += ",J216108 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 24 Then
                        strSQL += ",J216109 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 25 Then
                        strSQL += ",J216110 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 26 Then
                        strSQL += ",J216111 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 27 Then
                        strSQL += ",J216112 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 28 Then
                        strSQL += ",J216113 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 29 Then
                        strSQL += ",J216114 =  " + reader("tb2_J0161").ToString
                    End If
                    If reader("tb2_DIV") = 30 Then
                        strSQL += ",J216115 =  " + reader("tb2_J0161").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQL = strSQL.Substring(0, nullPos) & (strSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause is appended after the NULL rewrite, so it is never scanned
                    ' by it. It uses tb1's three keys from the same row. NENDO is quoted and
                    ' escaped, while TCD and HCD are spliced in unquoted and must render as
                    ' numbers.
                    strSQL += " where NENDO = '" & SqlText(reader("tb1_NENDO")) & "'" & " and TCD = " & reader("tb1_TCD") & " and HCD = " & reader("tb1_HCD") & ";"

                    ' The UPDATE runs at once, while the reader is still on this row. If it
                    ' throws, the loop ends and the exception goes to the Catch. UPDATEs already
                    ' run for earlier rows are not undone by this method.
                    db.ExecuteSql(strSQL, -1)
                End While
            End If

            ' This line is reached only after every joined row has had its UPDATE run without an
            ' exception.
            J07016FS6 = True

        Catch ex As Exception
            ' The method name is added in front of the message so the caller can see where the
            ' failure happened. The original exception is kept as InnerException, together with
            ' its type and stack trace.
            Throw New Exception("J07016FS6 " + ex.Message, ex)
        Finally
            ' The Finally block runs on both success and failure, after the Catch has built its
            ' new exception. This releases the reader whether the loop finished or stopped part
            ' way.
            If reader IsNot Nothing Then reader.Dispose()
        End Try
    End Function

    ' 文字列リテラル用に値の単一引用符を二重化する
    Private Shared Function SqlText(ByVal value As Object) As String
        ' Convert.ToString turns Nothing and DBNull into an empty string, so a missing value
        ' becomes the empty literal ''. Doubling each single quote stops a quote in the value from
        ' ending the literal early: a'b becomes a''b, which the surrounding quotes turn into
        ' 'a''b'.
        Return Convert.ToString(value).Replace("'", "''")
    End Function

End Class

' Copies values for one year, one TCD code and one KBN value from JISY08KF731 into the matching
' JISYFINP3 rows. Each source row carries a DIV between 19 and 27, and that DIV picks which
' numbered column slot it fills in the target. J070311FS7 reads the joined rows with one SELECT
' and, for each row, builds and runs its own UPDATE built by string concatenation. Literal values
' are embedded directly, with single quotes doubled inside quoted text. The NENDO filter comes
' from gﾈﾝﾄﾞ and the TCD filter from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so both must be set before the call; only the
' KBN value is passed in as g区分.
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms


Partial Public Class ClsPrtput

    'J070311FS7　人件費計算書 データセット
    Public Function J070311FS7(ByVal g区分 As String) As Boolean
        ' Reads every JISYFINP3/JISY08KF731 pair for the current NENDO, TCD and g区分, then writes
        ' each pair's nine source values into the target row's columns for that pair's DIV. The
        ' reader is declared outside Try so the Finally block can dispose it even when the query
        ' itself fails.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' The result stays False until the loop completes. Any failure is rethrown rather than
        ' returned, so a caller sees either True or an exception.
        J070311FS7 = False
        ' The tb1 columns are selected under tb1_ aliases and the tb2 columns under tb2_ aliases.
        ' The loop reads only tb1_NENDO, tb1_TCD, tb1_HCD and the tb2_ fields by these alias
        ' names, so renaming an alias breaks the matching dr(...) lookup at run time, not at
        ' compile time.
        Dim strSQL As String = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J301001 as tb1_J301001"
        strSQL = strSQL & ",tb1.J301002 as tb1_J301002"
        strSQL = strSQL & ",tb1.J301003 as tb1_J301003"
        strSQL = strSQL & ",tb1.J301004 as tb1_J301004"
        strSQL = strSQL & ",tb1.J301005 as tb1_J301005"
        strSQL = strSQL & ",tb1.J301006 as tb1_J301006"
        strSQL = strSQL & ",tb1.J301007 as tb1_J301007"
        strSQL = strSQL & ",tb1.J301008 as tb1_J301008"
        strSQL = strSQL & ",tb1.J301009 as tb1_J301009"
        strSQL = strSQL & ",tb1.J301010 as tb1_J301010"
        strSQL = strSQL & ",tb1.J301011 as tb1_J301011"
        strSQL = strSQL & ",tb1.J301012 as tb1_J301012"
        strSQL = strSQL & ",tb1.J301013 as tb1_J301013"
        strSQL = strSQL & ",tb1.J301014 as tb1_J301014"
        strSQL = strSQL & ",tb1.J301015 as tb1_J301015"
        strSQL = strSQL & ",tb1.J301101 as tb1_J301101"
        strSQL = strSQL & ",tb1.J301102 as tb1_J301102"
        strSQL = strSQL & ",tb1.J301103 as tb1_J301103"
        strSQL = strSQL & ",tb1.J301104 as tb1_J301104"
        strSQL = strSQL & ",tb1.J301105 as tb1_J301105"
        strSQL = strSQL & ",tb1.J301106 as tb1_J301106"
        strSQL = strSQL & ",tb1.J301107 as tb1_J301107"
        strSQL = strSQL & ",tb1.J301108 as tb1_J301108"
        strSQL = strSQL & ",tb1.J301109 as tb1_J301109"
        strSQL = strSQL & ",tb1.J301110 as tb1_J301110"
        strSQL = strSQL & ",tb1.J301111 as tb1_J301111"
        strSQL = strSQL & ",tb1.J301112 as tb1_J301112"
        strSQL = strSQL & ",tb1.J301113 as tb1_J301113"
        strSQL = strSQL & ",tb1.J301114 as tb1_J301114"
        strSQL = strSQL & ",tb1.J301115 as tb1_J301115"
        strSQL = strSQL & ",tb1.J301201 as tb1_J301201"
        strSQL = strSQL & ",tb1.J301202 as tb1_J301202"
        strSQL = strSQL & ",tb1.J301203 as tb1_J301203"
        strSQL = strSQL & ",tb1.J301204 as tb1_J301204"
        strSQL = strSQL & ",tb1.J301205 as tb1_J301205"
        strSQL = strSQL & ",tb1.J301206 as tb1_J301206"
        strSQL = strSQL & ",tb1.J301207 as tb1_J301207"
        strSQL = strSQL & ",tb1.J301208 as tb1_J301208"
        strSQL = strSQL & ",tb1.J301209 as tb1_J301209"
        strSQL = strSQL & ",tb1.J301210 as tb1_J301210"
        strSQL = strSQL & ",tb1.J301211 as tb1_J301211"
        strSQL = strSQL & ",tb1.J301212 as tb1_J301212"
        strSQL = strSQL & ",tb1.J301213 as tb1_J301213"
        strSQL = strSQL & ",tb1.J301214 as tb1_J301214"
        strSQL = strSQL & ",tb1.J301215 as tb1_J301215"
        strSQL = strSQL & ",tb1.J301301 as tb1_J301301"
        strSQL = strSQL & ",tb1.J301302 as tb1_J301302"
        strSQL = strSQL & ",tb1.J301303 as tb1_J301303"
        strSQL = strSQL & ",tb1.J301304 as tb1_J301304"
        strSQL = strSQL & ",tb1.J301305 as tb1_J301305"
        strSQL = strSQL & ",tb1.J301306 as tb1_J301306"
        strSQL = strSQL & ",tb1.J301307 as tb1_J301307"
        strSQL = strSQL & ",tb1.J301308 as tb1_J301308"
        strSQL = strSQL & ",tb1.J301309 as tb1_J301309"
        strSQL = strSQL & ",tb1.J301310 as tb1_J301310"
        strSQL = strSQL & ",tb1.J301311 as tb1_J301311"
        strSQL = strSQL & ",tb1.J301312 as tb1_J301312"
        strSQL = strSQL & ",tb1.J301313 as tb1_J301313"
        strSQL = strSQL & ",tb1.J301314 as tb1_J301314"
        strSQL = strSQL & ",tb1.J301315 as tb1_J301315"
        strSQL = strSQL & ",tb1.J301401 as tb1_J301401"
        strSQL = strSQL & ",tb1.J301402 as tb1_J301402"
        strSQL = strSQL & ",tb1.J301403 as tb1_J301403"
        strSQL = strSQL & ",tb1.J301404 as tb1_J301404"
        strSQL = strSQL & ",tb1.J301405 as tb1_J301405"
        strSQL = strSQL & ",tb1.J301406 as tb1_J301406"
        strSQL = strSQL & ",tb1.J301407 as tb1_J301407"
        strSQL = strSQL & ",tb1.J301408 as tb1_J301408"
        strSQL = strSQL & ",tb1.J301409 as tb1_J301409"
        strSQL = strSQL & ",tb1.J301410 as tb1_J301410"
        strSQL = strSQL & ",tb1.J301411 as tb1_J301411"
        strSQL = strSQL & ",tb1.J301412 as tb1_J301412"
        strSQL = strSQL & ",tb1.J301413 as tb1_J301413"
        strSQL = strSQL & ",tb1.J301414 as tb1_J301414"
        strSQL = strSQL & ",tb1.J301415 as tb1_J301415"
        strSQL = strSQL & ",tb1.J301501 as tb1_J301501"
        strSQL = strSQL & ",tb1.J301502 as tb1_J301502"
        strSQL = strSQL & ",tb1.J301503 as tb1_J301503"
        strSQL = strSQL & ",tb1.J301504 as tb1_J301504"
        strSQL = strSQL & ",tb1.J301505 as tb1_J301505"
        strSQL = strSQL & ",tb1.J301506 as tb1_J301506"
        strSQL = strSQL & ",tb1.J301507 as tb1_J301507"
        strSQL = strSQL & ",tb1.J301508 as tb1_J301508"
        strSQL = strSQL & ",tb1.J301509 as tb1_J301509"
        strSQL = strSQL & ",tb1.J301510 as tb1_J301510"
        strSQL = strSQL & ",tb1.J301511 as tb1_J301511"
        strSQL = strSQL & ",tb1.J301512 as tb1_J301512"
        strSQL = strSQL & ",tb1.J301513 as tb1_J301513"
        strSQL = strSQL & ",tb1.J301514 as tb1_J301514"
        strSQL = strSQL & ",tb1.J301515 as tb1_J301515"
        strSQL = strSQL & ",tb1.J301701 as tb1_J301701"
        strSQL = strSQL & ",tb1.J301702 as tb1_J301702"
        strSQL = strSQL & ",tb1.J301703 as tb1_J301703"
        strSQL = strSQL & ",tb1.J301704 as tb1_J301704"
        strSQL = strSQL & ",tb1.J301705 as tb1_J301705"
        strSQL = strSQL & ",tb1.J301706 as tb1_J301706"
        strSQL = strSQL & ",tb1.J301707 as tb1_J301707"
        strSQL = strSQL & ",tb1.J301708 as tb1_J301708"
        strSQL = strSQL & ",tb1.J301709 as tb1_J301709"
        strSQL = strSQL & ",tb1.J301710 as tb1_J301710"
        strSQL = strSQL & ",tb1.J301711 as tb1_J301711"
        strSQL = strSQL & ",tb1.J301712 as tb1_J301712"
        strSQL = strSQL & ",tb1.J301713 as tb1_J301713"
        strSQL = strSQL & ",tb1.J301714 as tb1_J301714"
        strSQL = strSQL & ",tb1.J301715 as tb1_J301715"
        strSQL = strSQL & ",tb1.J301801 as tb1_J301801"
        strSQL = strSQL & ",tb1.J301802 as tb1_J301802"
        strSQL = strSQL & ",tb1.J301803 as tb1_J301803"
        strSQL = strSQL & ",tb1.J301804 as tb1_J301804"
        strSQL = strSQL & ",tb1.J301805 as tb1_J301805"
        strSQL = strSQL & ",tb1.J301806 as tb1_J301806"
        strSQL = strSQL & ",tb1.J301807 as tb1_J301807"
        strSQL = strSQL & ",tb1.J301808 as tb1_J301808"
        strSQL = strSQL & ",tb1.J301809 as tb1_J301809"
        strSQL = strSQL & ",tb1.J301810 as tb1_J301810"
        strSQL = strSQL & ",tb1.J301811 as tb1_J301811"
        strSQL = strSQL & ",tb1.J301812 as tb1_J301812"
        strSQL = strSQL & ",tb1.J301813 as tb1_J301813"
        strSQL = strSQL & ",tb1.J301814 as tb1_J301814"
        strSQL = strSQL & ",tb1.J301815 as tb1_J301815"
        strSQL = strSQL & ",tb1.J301901 as tb1_J301901"
        strSQL = strSQL & ",tb1.J301902 as tb1_J301902"
        strSQL = strSQL & ",tb1.J301903 as tb1_J301903"
        strSQL = strSQL & ",tb1.J301904 as tb1_J301904"
        strSQL = strSQL & ",tb1.J301905 as tb1_J301905"
        strSQL = strSQL & ",tb1.J301906 as tb1_J301906"
        strSQL = strSQL & ",tb1.J301907 as tb1_J301907"
        strSQL = strSQL & ",tb1.J301908 as tb1_J301908"
        strSQL = strSQL & ",tb1.J301909 as tb1_J301909"
        strSQL = strSQL & ",tb1.J301910 as tb1_J301910"
        strSQL = strSQL & ",tb1.J301911 as tb1_J301911"
        strSQL = strSQL & ",tb1.J301912 as tb1_J301912"
        strSQL = strSQL & ",tb1.J301913 as tb1_J301913"
        strSQL = strSQL & ",tb1.J301914 as tb1_J301914"
        strSQL = strSQL & ",tb1.J301915 as tb1_J301915"
        ' DIV is the selector. Its value between 19 and 27 decides which two-digit suffix every
        ' assignment below uses for this row.
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        ' J0010 feeds the J3010xx columns as quoted text. J0011 through J0015 and J0017 through
        ' J0019 feed the J3011xx through J3015xx and J3017xx through J3019xx columns as unquoted
        ' values.
        strSQL = strSQL & ",tb2.J0010 as tb2_J0010"
        strSQL = strSQL & ",tb2.J0011 as tb2_J0011"
        strSQL = strSQL & ",tb2.J0012 as tb2_J0012"
        strSQL = strSQL & ",tb2.J0013 as tb2_J0013"
        strSQL = strSQL & ",tb2.J0014 as tb2_J0014"
        strSQL = strSQL & ",tb2.J0015 as tb2_J0015"
        strSQL = strSQL & ",tb2.J0017 as tb2_J0017"
        strSQL = strSQL & ",tb2.J0018 as tb2_J0018"
        strSQL = strSQL & ",tb2.J0019 as tb2_J0019"
        ' JISYFINP3 is both the row source here and the table the loop updates, so each UPDATE
        ' writes back to a row this query returned.
        strSQL = strSQL & " from JISYFINP3 as tb1"
        ' The join uses the full NENDO/TCD/HCD key. One target row can therefore appear several
        ' times, once per matching source row, and each appearance fills a different DIV slot of
        ' that same row.
        strSQL = strSQL & " inner join JISY08KF731 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range 19 to 27 gives nine DIV values, mapped to suffixes 01 to 09 below. A DIV
        ' outside it never reaches the loop. Doubling single quotes keeps a quote inside g区分 from
        ' ending the literal early.
        strSQL = strSQL & " where tb2.DIV between 19 and 27 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' NENDO is compared as quoted text, while TCD is appended unquoted, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ has
        ' to render as a number. Ordering by DIV makes the updates run in slot order from 19 to
        ' 27.
        strSQL = strSQL & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' The reader stays open for the whole loop, and the UPDATEs run through db while rows
            ' are still being read from it.
            dr = db.ExecuteSql2(strSQL, -1)
            ' With no matching rows the loop is skipped entirely, and the method still returns
            ' True with nothing written.
            If dr.HasRows Then
                Do While dr.Read
                    ' A new statement is built for every joined row, so each UPDATE carries only
                    ' the assignments for that row's single DIV slot.
                    Dim strUpdate As String = "UPDATE JISYFINP3 SET "
                    ' NENDO is set to the value it already has. This gives SET a first item, so
                    ' every assignment appended below can start with a comma whatever DIV turns
                    ' out to be.
                    strUpdate += " NENDO =  " & "'" + Replace(dr("tb1_NENDO").ToString, "'", "''") + "'"

                    ' In each block, exactly one of the nine tests matches, and the suffix equals
                    ' DIV minus 18. For example, DIV 23 gives 23 - 18 = 5, so this group writes
                    ' J301005, the next group J301105, and so on. dr("tb2_DIV") is compared as
                    ' Object against an integer, which relies on late-bound comparison.
                    If dr("tb2_DIV") = 19 Then '01
                        ' Only this group is written as a quoted literal, with quotes inside the
                        ' value doubled. A NULL J0010 renders as an empty string and so becomes ''
                        ' rather than NULL.
                        strUpdate += ",J301001 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 20 Then '02
                        strUpdate += ",J301002 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 21 Then '03
                        strUpdate += ",J301003 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 22 Then '04
                        strUpdate += ",J301004 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 23 Then '05
                        strUpdate += ",J301005 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 24 Then '06
                        strUpdate += ",J301006 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 25 Then '07
                        strUpdate += ",J301007 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 26 Then '08
                        strUpdate += ",J301008 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 27 Then '09
                        strUpdate += ",J301009 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos records where the quoted J3010xx assignment ends, and the NULL
                    ' substitution further down rewrites only text after this point. For example,
                    ' with DIV 20 and J0012 NULL, the tail reads ",J301102 =  7,J301202 =
                    ' ,J301302 =  3". With a comma added to its end, "=  ," matches the J301202
                    ' item, so it becomes "=  NULL,". The extra trailing comma is then trimmed.
                    ' That added comma is also what lets a NULL in the last item, J3019xx, match.
                    Dim nullPos As Integer = strUpdate.Length
                    If dr("tb2_DIV") = 19 Then '01
                        ' From here on, values are appended without quotes, so the source columns
                        ' must render as numeric text. An empty rendering is what the substitution
                        ' after these blocks turns into NULL.
                        strUpdate += ",J301101 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '02
                        strUpdate += ",J301102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '03
                        strUpdate += ",J301103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '04
                        strUpdate += ",J301104 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '05
                        strUpdate += ",J301105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '06
                        strUpdate += ",J301106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '07
                        strUpdate += ",J301107 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '08
                        strUpdate += ",J301108 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '09
                        strUpdate += ",J301109 =  " & dr("tb2_J0011").ToString
                    End If

                    ' The following groups repeat the same nine-way DIV test. J0012 fills J3012xx,
                    ' J0013 fills J3013xx, J0014 fills J3014xx, and J0015 fills J3015xx, each with
                    ' the same DIV-to-suffix mapping.
                    If dr("tb2_DIV") = 19 Then '01
                        strUpdate += ",J301201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '02
                        strUpdate += ",J301202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '03
                        strUpdate += ",J301203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '04
                        strUpdate += ",J301204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '05
                        strUpdate += ",J301205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '06
                        strUpdate += ",J301206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '07
                        strUpdate += ",J301207 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '08
                        strUpdate += ",J301208 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '09
                        strUpdate += ",J301209 =  " & dr("tb2_J0012").ToString
                    End If

                    ' J0013 goes to the J3013xx slot that matches this row's DIV.
                    If dr("tb2_DIV") = 19 Then '01
                        strUpdate += ",J301301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '02
                        strUpdate += ",J301302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '03
                        strUpdate += ",J301303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '04
                        strUpdate += ",J301304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '05
                        strUpdate += ",J301305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '06
                        strUpdate += ",J301306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '07
                        strUpdate += ",J301307 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '08
                        strUpdate += ",J301308 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '09
                        strUpdate += ",J301309 =  " & dr("tb2_J0013").ToString
                    End If

                    ' J0014 goes to the J3014xx slot that matches this row's DIV.
                    If dr("tb2_DIV") = 19 Then '01
                        strUpdate += ",J301401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '02
                        strUpdate += ",J301402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '03
                        strUpdate += ",J301403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '04
                        strUpdate += ",J301404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '05
                        strUpdate += ",J301405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '06
                        strUpdate += ",J301406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '07
                        strUpdate += ",J301407 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '08
                        strUpdate += ",J301408 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '09
                        strUpdate += ",J301409 =  " & dr("tb2_J0014").ToString
                    End If

                    ' J0015 goes to the J3015xx slot that matches this row's DIV.
                    If dr("tb2_DIV") = 19 Then '01
                        strUpdate += ",J301501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '02
                        strUpdate += ",J301502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '03
                        strUpdate += ",J301503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '04
                        strUpdate += ",J301504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '05
                        strUpdate += ",J301505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '06
                        strUpdate += ",J301506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '07
                        strUpdate += ",J301507 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '08
                        strUpdate += ",J301508 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '09
                        strUpdate += ",J301509 =  " & dr("tb2_J0015").ToString
                    End If

                    ' J0017 fills J3017xx in the same DIV-to-suffix pattern, and J0018 and J0019
                    ' follow in the next two groups.
                    If dr("tb2_DIV") = 19 Then '01
                        strUpdate += ",J301701 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '02
                        strUpdate += ",J301702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '03
                        strUpdate += ",J301703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '04
                        strUpdate += ",J301704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '05
                        strUpdate += ",J301705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '06
                        strUpdate += ",J301706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '07
                        strUpdate += ",J301707 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '08
                        strUpdate += ",J301708 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '09
                        strUpdate += ",J301709 =  " & dr("tb2_J0017").ToString
                    End If

                    ' J0018 goes to the J3018xx slot that matches this row's DIV.
                    If dr("tb2_DIV") = 19 Then '01
                        strUpdate += ",J301801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '02
                        strUpdate += ",J301802 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '03
                        strUpdate += ",J301803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '04
                        strUpdate += ",J301804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '05
                        strUpdate += ",J301805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '06
                        strUpdate += ",J301806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '07
                        strUpdate += ",J301807 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '08
                        strUpdate += ",J301808 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '09
                        strUpdate += ",J301809 =  " & dr("tb2_J0018").ToString
                    End If

                    ' After this last group, the SET list holds NENDO plus nine assignments for
                    ' the row's DIV slot: one quoted (J3010xx) and eight unquoted, all ending in
                    ' the same two-digit suffix.
                    If dr("tb2_DIV") = 19 Then '01
                        strUpdate += ",J301901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '02
                        strUpdate += ",J301902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '03
                        strUpdate += ",J301903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '04
                        strUpdate += ",J301904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '05
                        strUpdate += ",J301905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '06
                        strUpdate += ",J301906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '07
                        strUpdate += ",J301907 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '08
                        strUpdate += ",J301908 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '09
                        strUpdate += ",J301909 =  " & dr("tb2_J0019").ToString
                    End If


                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strUpdate = strUpdate.Substring(0, nullPos) & (strUpdate.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause reuses the tb1 key from the current joined row, so the
                    ' update reaches only JISYFINP3 rows with that NENDO, TCD and HCD. NENDO is
                    ' quoted here, while TCD and HCD are appended unquoted as numbers.
                    strUpdate += " where NENDO = '" & Replace(dr("tb1_NENDO").ToString, "'", "''") & "'" _
                                        & " and TCD = " & dr("tb1_TCD") _
                                        & " and HCD = " & dr("tb1_HCD") & ";"
                    ' Each statement runs as soon as it is built. When two source rows share a key
                    ' and a DIV, both write the same columns, and whichever runs later leaves its
                    ' values in place.
                    db.ExecuteSql(strUpdate, -1)

                Loop
            End If
            ' This is reached only after every joined row has been read and updated, or at once
            ' when there were no rows.
            J070311FS7 = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception. UPDATEs that already ran before the failure are not reversed by
            ' anything in this method.
            Throw New Exception("J070311FS7 " & ex.Message, ex)
        Finally
            ' dr is still Nothing if ExecuteSql2 threw before returning, so the check avoids a
            ' second exception inside Finally that would hide the first.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

End Class

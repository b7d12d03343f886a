' Copies per-division figures from JISY08F31D into the matching JISYFINP3 rows for one year and
' one TCD value. J07034FS7 reads the join of the two tables, limited to DIV 19 through 27. For
' each joined row it builds one UPDATE whose target columns are chosen by DIV. Text goes through
' QuoteText, numbers are pasted in as literals, and empty numbers become NULL. The writes are
' issued one at a time while the reader is still open, and the reader is disposed whatever the
' outcome. Option Strict is off because reader values typed as Object are compared with integers
' and concatenated directly, which Strict mode rejects.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsPrtput

#Region "授業FINデータ粗利計算（授業FIN入力画面）"
    ''' <summary>
    ''' Runs the join query, then issues one UPDATE per returned row. Each update writes a single
    ''' column in each of nine groups, 0 through 9 with 6 skipped, into the JISYFINP3 row with the
    ''' same NENDO, TCD and HCD. One JISYFINP3 row can match several JISY08F31D rows with different
    ''' DIV values. Each of those fills a different column suffix, so after the loop one row can
    ''' hold up to nine divisions' figures.
    ''' </summary>
    Public Function J07034FS7() As Boolean
        Dim myReader As OdbcDataReader = Nothing
        ' This is the default result, but the Catch rethrows rather than returning. In practice a
        ' caller sees either True or an exception, never False.
        J07034FS7 = False

        '★授業FINデータ検索
        Dim strSQL As String
        ' The SELECT aliases every column with a tb1_ or tb2_ prefix. The loop reads values only
        ' through these aliases, so renaming one here means changing every myReader lookup that
        ' uses it.
        strSQL = "select "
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
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0010 as tb2_J0010"
        strSQL = strSQL & ",tb2.J0011 as tb2_J0011"
        strSQL = strSQL & ",tb2.J0012 as tb2_J0012"
        strSQL = strSQL & ",tb2.J0013 as tb2_J0013"
        strSQL = strSQL & ",tb2.J0014 as tb2_J0014"
        strSQL = strSQL & ",tb2.J0015 as tb2_J0015"
        strSQL = strSQL & ",tb2.J0017 as tb2_J0017"
        strSQL = strSQL & ",tb2.J0018 as tb2_J0018"
        strSQL = strSQL & ",tb2.J0019 as tb2_J0019"
        ' Column groups J3010xx to J3019xx skip 16 here, and tb2 likewise has no J0016. The UPDATE
        ' below follows the same gap.
        strSQL = strSQL & " from JISYFINP3 as tb1"
        ' The inner join keeps only JISYFINP3 rows that have a JISY08F31D row on all three keys.
        ' It yields one result row per matching JISY08F31D row, so a single HCD may appear several
        ' times.
        strSQL = strSQL & " inner join JISY08F31D as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' This range is what makes the DIV branches below exhaustive. Every returned DIV from 19
        ' to 27 matches exactly one If in each group. Widening the range without adding branches
        ' would produce updates that only reassign NENDO.
        strSQL = strSQL & " where tb2.DIV between 19 and 27"
        ' The year value is quoted with its single quotes doubled. The TCD value is concatenated
        ' unquoted, so it enters the SQL as a numeric literal. Ordering by DIV makes the updates
        ' for each key run in ascending DIV order.
        strSQL = strSQL & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' ExecuteSql2 returns an open data reader. It is kept in myReader so the Finally block
            ' can dispose it even if a later update throws.
            myReader = db.ExecuteSql2(strSQL, -1)
            ' With no matching rows the loop is skipped and the method still reports success,
            ' having changed nothing.
            If myReader.HasRows = True Then
                While myReader.Read
                    ' A fresh statement is built per row, so no assignments carry over from the
                    ' previous DIV.
                    Dim sSql As String = "UPDATE JISYFINP3 SET "
                    ' NENDO is set to its own value only to give the SET list a fixed first item.
                    ' Every per-DIV assignment after it can then begin with a comma, whichever DIV
                    ' the row has.
                    sSql = sSql & " NENDO =  " & "'" + QuoteText(myReader("tb1_NENDO")) + "'"
                    ' The text group maps the division to a column suffix as DIV minus 18. For
                    ' example, DIV 19 writes J301001 and DIV 27 writes J301009. The same offset is
                    ' used in every group below, so DIV 23 writes J301005, J301105 and so on up to
                    ' J301905.
                    If myReader("tb2_DIV") = 19 Then
                        ' J0010 is treated as text: it is wrapped in single quotes after QuoteText
                        ' doubles any embedded quotes. A NULL J0010 becomes an empty string ''
                        ' here, not SQL NULL.
                        sSql = sSql & ",J301001 =  " & "'" + QuoteText(myReader("tb2_J0010")) + "'"
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        sSql = sSql & ",J301002 =  " & "'" + QuoteText(myReader("tb2_J0010")) + "'"
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        sSql = sSql & ",J301003 =  " & "'" + QuoteText(myReader("tb2_J0010")) + "'"
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        sSql = sSql & ",J301004 =  " & "'" + QuoteText(myReader("tb2_J0010")) + "'"
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        sSql = sSql & ",J301005 =  " & "'" + QuoteText(myReader("tb2_J0010")) + "'"
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        sSql = sSql & ",J301006 =  " & "'" + QuoteText(myReader("tb2_J0010")) + "'"
                    End If
                    If myReader("tb2_DIV") = 25 Then
                        sSql = sSql & ",J301007 =  " & "'" + QuoteText(myReader("tb2_J0010")) + "'"
                    End If
                    If myReader("tb2_DIV") = 26 Then
                        sSql = sSql & ",J301008 =  " & "'" + QuoteText(myReader("tb2_J0010")) + "'"
                    End If
                    If myReader("tb2_DIV") = 27 Then
                        sSql = sSql & ",J301009 =  " & "'" + QuoteText(myReader("tb2_J0010")) + "'"
                    End If

                    ' This records where the text assignment ends. The NULL substitution after the
                    ' groups then looks only at the numeric assignments, so a quoted J0010 value
                    ' that happens to contain the pattern cannot be altered.
                    Dim nullPos As Integer = sSql.Length
                    If myReader("tb2_DIV") = 19 Then
                        ' Numeric values are appended unquoted via ToString. A NULL value renders
                        ' as an empty string, leaving a fragment such as ",J301101 =  " that the
                        ' substitution below turns into NULL. The two spaces after the equals sign
                        ' must stay exactly as written in every numeric group, because the
                        ' replacement pattern matches them literally.
                        sSql = sSql & ",J301101 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        sSql = sSql & ",J301102 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        sSql = sSql & ",J301103 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        sSql = sSql & ",J301104 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        sSql = sSql & ",J301105 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        sSql = sSql & ",J301106 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 25 Then
                        sSql = sSql & ",J301107 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 26 Then
                        sSql = sSql & ",J301108 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 27 Then
                        sSql = sSql & ",J301109 =  " & myReader("tb2_J0011").ToString
                    End If

                    ' J0012 goes to the J3012xx column with the same DIV-minus-18 suffix. As in
                    ' every numeric group, exactly one branch fires for a DIV between 19 and 27.
                    If myReader("tb2_DIV") = 19 Then
                        sSql = sSql & ",J301201 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        sSql = sSql & ",J301202 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        sSql = sSql & ",J301203 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        sSql = sSql & ",J301204 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        sSql = sSql & ",J301205 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        sSql = sSql & ",J301206 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 25 Then
                        sSql = sSql & ",J301207 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 26 Then
                        sSql = sSql & ",J301208 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 27 Then
                        sSql = sSql & ",J301209 =  " & myReader("tb2_J0012").ToString
                    End If

                    ' J0013 lands in J3013xx using the same suffix rule; a NULL source yields the
                    ' empty fragment that later becomes NULL.
                    If myReader("tb2_DIV") = 19 Then
                        sSql = sSql & ",J301301 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        sSql = sSql & ",J301302 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        sSql = sSql & ",J301303 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        sSql = sSql & ",J301304 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        sSql = sSql & ",J301305 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        sSql = sSql & ",J301306 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 25 Then
                        sSql = sSql & ",J301307 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 26 Then
                        sSql = sSql & ",J301308 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 27 Then
                        sSql = sSql & ",J301309 =  " & myReader("tb2_J0013").ToString
                    End If

                    ' J0014 is written to the J3014xx column chosen by DIV, following the same
                    ' pattern as the groups above.
                    If myReader("tb2_DIV") = 19 Then
                        sSql = sSql & ",J301401 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        sSql = sSql & ",J301402 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        sSql = sSql & ",J301403 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        sSql = sSql & ",J301404 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        sSql = sSql & ",J301405 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        sSql = sSql & ",J301406 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 25 Then
                        sSql = sSql & ",J301407 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 26 Then
                        sSql = sSql & ",J301408 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 27 Then
                        sSql = sSql & ",J301409 =  " & myReader("tb2_J0014").ToString
                    End If

                    ' J0015 is written to J3015xx. This is the last group before the numbering
                    ' skips 16.
                    If myReader("tb2_DIV") = 19 Then
                        sSql = sSql & ",J301501 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        sSql = sSql & ",J301502 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        sSql = sSql & ",J301503 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        sSql = sSql & ",J301504 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        sSql = sSql & ",J301505 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        sSql = sSql & ",J301506 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 25 Then
                        sSql = sSql & ",J301507 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 26 Then
                        sSql = sSql & ",J301508 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 27 Then
                        sSql = sSql & ",J301509 =  " & myReader("tb2_J0015").ToString
                    End If

                    ' J0017 goes to J3017xx. There is no group for 16, matching the columns
                    ' selected from both tables.
                    If myReader("tb2_DIV") = 19 Then
                        sSql = sSql & ",J301701 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        sSql = sSql & ",J301702 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        sSql = sSql & ",J301703 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        sSql = sSql & ",J301704 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        sSql = sSql & ",J301705 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        sSql = sSql & ",J301706 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 25 Then
                        sSql = sSql & ",J301707 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 26 Then
                        sSql = sSql & ",J301708 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 27 Then
                        sSql = sSql & ",J301709 =  " & myReader("tb2_J0017").ToString
                    End If

                    ' J0018 is written to the J3018xx column for this row's DIV.
                    If myReader("tb2_DIV") = 19 Then
                        sSql = sSql & ",J301801 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        sSql = sSql & ",J301802 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        sSql = sSql & ",J301803 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        sSql = sSql & ",J301804 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        sSql = sSql & ",J301805 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        sSql = sSql & ",J301806 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 25 Then
                        sSql = sSql & ",J301807 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 26 Then
                        sSql = sSql & ",J301808 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 27 Then
                        sSql = sSql & ",J301809 =  " & myReader("tb2_J0018").ToString
                    End If

                    ' J0019 goes to J3019xx. This is the last assignment, so an empty value here
                    ' ends the string with "=  " and no trailing comma, which is why the next step
                    ' appends a comma before replacing. Worked example: ",J301801 =  4,J301901 =
                    ' " gets a comma to become ",J301801 =  4,J301901 =  ,". That turns into
                    ' ",J301801 =  4,J301901 =  NULL," and the trailing comma is then trimmed.
                    If myReader("tb2_DIV") = 19 Then
                        sSql = sSql & ",J301901 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        sSql = sSql & ",J301902 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        sSql = sSql & ",J301903 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        sSql = sSql & ",J301904 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        sSql = sSql & ",J301905 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        sSql = sSql & ",J301906 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 25 Then
                        sSql = sSql & ",J301907 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 26 Then
                        sSql = sSql & ",J301908 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 27 Then
                        sSql = sSql & ",J301909 =  " & myReader("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sSql = sSql.Substring(0, nullPos) & (sSql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The key comes from the JISYFINP3 side of the join. It equals the JISY08F31D
                    ' key because the join is on equality, so the update targets exactly the row
                    ' that was read. TCD and HCD are inserted unquoted as numeric literals.
                    sSql = sSql & " where NENDO = '" & QuoteText(myReader("tb1_NENDO")) & "'" & " and TCD = " & myReader("tb1_TCD") & " and HCD = " & myReader("tb1_HCD") & ";"

                    ' Each update runs immediately, one statement per joined row. A failure here
                    ' stops the loop, and any earlier updates in the loop have already been
                    ' executed.
                    db.ExecuteSql(sSql, -1)
                End While
            End If

            ' This is reached only after every row has been read and updated without an exception.
            J07034FS7 = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so callers can tell which step failed.
            Throw New Exception("J07034FS7 " + ex.Message, ex)
        Finally
            ' The reader is disposed on success and on failure alike. The null check covers the
            ' case where ExecuteSql2 itself threw before a reader was assigned.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Converts a reader value to text and doubles each single quote so it can sit inside a
    ''' single-quoted SQL literal. Convert.ToString turns DBNull and Nothing into an empty string,
    ''' so such values become '' rather than NULL. For example, a value containing one single quote
    ''' comes back with that quote written twice.
    ''' </summary>
    Private Shared Function QuoteText(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

#End Region

End Class

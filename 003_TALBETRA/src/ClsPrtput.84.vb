' Copies values from JISY08F31C rows into the matching JISYFINP3 rows for one NENDO and TCD. Each
' source row's DIV decides which target columns it fills. One SELECT joins the two tables on
' NENDO, TCD and HCD and keeps DIV 19 to 27. For each joined row an UPDATE string is built and run
' against the JISYFINP3 row with the same key. DIV picks a two-digit column suffix (19 gives 01,
' 27 gives 09), and the source fields J0010 to J0019, without J0016, fill the J3010xx to J3019xx
' groups, without J3016xx.
Imports System.Web.UI.WebControls 'グリッドビュー
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been read and its UPDATE run, and that includes the
    ''' case where the query finds no rows. A failure never yields False, since the Catch rethrows.
    ''' It reads gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ from outside the method, so both must be set before the
    ''' call, and it uses db both for the query and for each update.
    ''' </summary>
    Public Function J07033FS7() As Boolean
        ' Declared outside the Try so that the Finally block can dispose it; it stays Nothing if
        ' the query call throws before assigning it.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Becomes True only after the whole loop has finished without an exception.
        Dim bln As Boolean = False

        ' The loop reads columns by these aliases, so renaming an alias here means renaming it in
        ' the loop too. Of the tb1 columns, the loop reads only tb1_NENDO, tb1_TCD and tb1_HCD,
        ' which form the WHERE key of each UPDATE.
        Dim sql As String = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.J301001 as tb1_J301001"
        sql += ",tb1.J301002 as tb1_J301002"
        sql += ",tb1.J301003 as tb1_J301003"
        sql += ",tb1.J301004 as tb1_J301004"
        sql += ",tb1.J301005 as tb1_J301005"
        sql += ",tb1.J301006 as tb1_J301006"
        sql += ",tb1.J301007 as tb1_J301007"
        sql += ",tb1.J301008 as tb1_J301008"
        sql += ",tb1.J301009 as tb1_J301009"
        sql += ",tb1.J301010 as tb1_J301010"
        sql += ",tb1.J301011 as tb1_J301011"
        sql += ",tb1.J301012 as tb1_J301012"
        sql += ",tb1.J301013 as tb1_J301013"
        sql += ",tb1.J301014 as tb1_J301014"
        sql += ",tb1.J301015 as tb1_J301015"
        sql += ",tb1.J301101 as tb1_J301101"
        sql += ",tb1.J301102 as tb1_J301102"
        sql += ",tb1.J301103 as tb1_J301103"
        sql += ",tb1.J301104 as tb1_J301104"
        sql += ",tb1.J301105 as tb1_J301105"
        sql += ",tb1.J301106 as tb1_J301106"
        sql += ",tb1.J301107 as tb1_J301107"
        sql += ",tb1.J301108 as tb1_J301108"
        sql += ",tb1.J301109 as tb1_J301109"
        sql += ",tb1.J301110 as tb1_J301110"
        sql += ",tb1.J301111 as tb1_J301111"
        sql += ",tb1.J301112 as tb1_J301112"
        sql += ",tb1.J301113 as tb1_J301113"
        sql += ",tb1.J301114 as tb1_J301114"
        sql += ",tb1.J301115 as tb1_J301115"
        sql += ",tb1.J301201 as tb1_J301201"
        sql += ",tb1.J301202 as tb1_J301202"
        sql += ",tb1.J301203 as tb1_J301203"
        sql += ",tb1.J301204 as tb1_J301204"
        sql += ",tb1.J301205 as tb1_J301205"
        sql += ",tb1.J301206 as tb1_J301206"
        sql += ",tb1.J301207 as tb1_J301207"
        sql += ",tb1.J301208 as tb1_J301208"
        sql += ",tb1.J301209 as tb1_J301209"
        sql += ",tb1.J301210 as tb1_J301210"
        sql += ",tb1.J301211 as tb1_J301211"
        sql += ",tb1.J301212 as tb1_J301212"
        sql += ",tb1.J301213 as tb1_J301213"
        sql += ",tb1.J301214 as tb1_J301214"
        sql += ",tb1.J301215 as tb1_J301215"
        sql += ",tb1.J301301 as tb1_J301301"
        sql += ",tb1.J301302 as tb1_J301302"
        sql += ",tb1.J301303 as tb1_J301303"
        sql += ",tb1.J301304 as tb1_J301304"
        sql += ",tb1.J301305 as tb1_J301305"
        sql += ",tb1.J301306 as tb1_J301306"
        sql += ",tb1.J301307 as tb1_J301307"
        sql += ",tb1.J301308 as tb1_J301308"
        sql += ",tb1.J301309 as tb1_J301309"
        sql += ",tb1.J301310 as tb1_J301310"
        sql += ",tb1.J301311 as tb1_J301311"
        sql += ",tb1.J301312 as tb1_J301312"
        sql += ",tb1.J301313 as tb1_J301313"
        sql += ",tb1.J301314 as tb1_J301314"
        sql += ",tb1.J301315 as tb1_J301315"
        sql += ",tb1.J301401 as tb1_J301401"
        sql += ",tb1.J301402 as tb1_J301402"
        sql += ",tb1.J301403 as tb1_J301403"
        sql += ",tb1.J301404 as tb1_J301404"
        sql += ",tb1.J301405 as tb1_J301405"
        sql += ",tb1.J301406 as tb1_J301406"
        sql += ",tb1.J301407 as tb1_J301407"
        sql += ",tb1.J301408 as tb1_J301408"
        sql += ",tb1.J301409 as tb1_J301409"
        sql += ",tb1.J301410 as tb1_J301410"
        sql += ",tb1.J301411 as tb1_J301411"
        sql += ",tb1.J301412 as tb1_J301412"
        sql += ",tb1.J301413 as tb1_J301413"
        sql += ",tb1.J301414 as tb1_J301414"
        sql += ",tb1.J301415 as tb1_J301415"
        sql += ",tb1.J301501 as tb1_J301501"
        sql += ",tb1.J301502 as tb1_J301502"
        sql += ",tb1.J301503 as tb1_J301503"
        sql += ",tb1.J301504 as tb1_J301504"
        sql += ",tb1.J301505 as tb1_J301505"
        sql += ",tb1.J301506 as tb1_J301506"
        sql += ",tb1.J301507 as tb1_J301507"
        sql += ",tb1.J301508 as tb1_J301508"
        sql += ",tb1.J301509 as tb1_J301509"
        sql += ",tb1.J301510 as tb1_J301510"
        sql += ",tb1.J301511 as tb1_J301511"
        sql += ",tb1.J301512 as tb1_J301512"
        sql += ",tb1.J301513 as tb1_J301513"
        sql += ",tb1.J301514 as tb1_J301514"
        sql += ",tb1.J301515 as tb1_J301515"
        sql += ",tb1.J301701 as tb1_J301701"
        sql += ",tb1.J301702 as tb1_J301702"
        sql += ",tb1.J301703 as tb1_J301703"
        sql += ",tb1.J301704 as tb1_J301704"
        sql += ",tb1.J301705 as tb1_J301705"
        sql += ",tb1.J301706 as tb1_J301706"
        sql += ",tb1.J301707 as tb1_J301707"
        sql += ",tb1.J301708 as tb1_J301708"
        sql += ",tb1.J301709 as tb1_J301709"
        sql += ",tb1.J301710 as tb1_J301710"
        sql += ",tb1.J301711 as tb1_J301711"
        sql += ",tb1.J301712 as tb1_J301712"
        sql += ",tb1.J301713 as tb1_J301713"
        sql += ",tb1.J301714 as tb1_J301714"
        sql += ",tb1.J301715 as tb1_J301715"
        sql += ",tb1.J301801 as tb1_J301801"
        sql += ",tb1.J301802 as tb1_J301802"
        sql += ",tb1.J301803 as tb1_J301803"
        sql += ",tb1.J301804 as tb1_J301804"
        sql += ",tb1.J301805 as tb1_J301805"
        sql += ",tb1.J301806 as tb1_J301806"
        sql += ",tb1.J301807 as tb1_J301807"
        sql += ",tb1.J301808 as tb1_J301808"
        sql += ",tb1.J301809 as tb1_J301809"
        sql += ",tb1.J301810 as tb1_J301810"
        sql += ",tb1.J301811 as tb1_J301811"
        sql += ",tb1.J301812 as tb1_J301812"
        sql += ",tb1.J301813 as tb1_J301813"
        sql += ",tb1.J301814 as tb1_J301814"
        sql += ",tb1.J301815 as tb1_J301815"
        sql += ",tb1.J301901 as tb1_J301901"
        sql += ",tb1.J301902 as tb1_J301902"
        sql += ",tb1.J301903 as tb1_J301903"
        sql += ",tb1.J301904 as tb1_J301904"
        sql += ",tb1.J301905 as tb1_J301905"
        sql += ",tb1.J301906 as tb1_J301906"
        sql += ",tb1.J301907 as tb1_J301907"
        sql += ",tb1.J301908 as tb1_J301908"
        sql += ",tb1.J301909 as tb1_J301909"
        sql += ",tb1.J301910 as tb1_J301910"
        sql += ",tb1.J301911 as tb1_J301911"
        sql += ",tb1.J301912 as tb1_J301912"
        sql += ",tb1.J301913 as tb1_J301913"
        sql += ",tb1.J301914 as tb1_J301914"
        sql += ",tb1.J301915 as tb1_J301915"

        ' tb2_DIV chooses the target suffix, and J0010 to J0019 (no J0016) supply the values for
        ' the J3010xx to J3019xx groups.
        sql += ",tb2.DIV as tb2_DIV"
        sql += ",tb2.J0010 as tb2_J0010"
        sql += ",tb2.J0011 as tb2_J0011"
        sql += ",tb2.J0012 as tb2_J0012"
        sql += ",tb2.J0013 as tb2_J0013"
        sql += ",tb2.J0014 as tb2_J0014"
        sql += ",tb2.J0015 as tb2_J0015"
        sql += ",tb2.J0017 as tb2_J0017"
        sql += ",tb2.J0018 as tb2_J0018"
        sql += ",tb2.J0019 as tb2_J0019"

        sql += " from JISYFINP3 as tb1"
        ' Because this is an inner join, a JISY08F31C row is copied only when a JISYFINP3 row with
        ' the same NENDO, TCD and HCD exists. A key with several DIV rows comes back as one joined
        ' row per DIV.
        sql += " inner join JISY08F31C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Keeping DIV to 19 through 27 means each row matches exactly one If line in every column
        ' group of the loop below.
        sql += " where tb2.DIV between 19 and 27"

        ' gﾈﾝﾄﾞ is quoted with its apostrophes doubled, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is appended bare and
        ' must render as a number. Ordering by DIV runs the updates from suffix 01 up to 09. If
        ' two rows share a key and a DIV, the one read later leaves its values.
        sql += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' The reader moves forward once; each row's UPDATE runs before the next Read.
            dr = db.ExecuteSql2(sql, -1)

            ' With no rows the loop is skipped and bln is still set to True.
            If dr.HasRows = True Then
                While dr.Read()
                    ' One UPDATE per joined row. It sets NENDO plus nine columns for its DIV and
                    ' leaves the other suffixes of the same target row untouched, so the DIV 19 to
                    ' 27 rows of one key each fill their own slice.
                    Dim sql2 As String = "UPDATE JISYFINP3 SET "

                    ' NENDO is set to its own value so that the SET list always has a first item
                    ' and every assignment after it can start with a comma; the row's key does not
                    ' change.
                    sql2 += " NENDO =  " & "'" + dr("tb1_NENDO").ToString.Replace("'", "''") + "'"
                    ' The suffix is DIV minus 18: DIV 19 writes J301001, DIV 23 writes J301005 and
                    ' DIV 27 writes J301009. J0010 is the only value written quoted, with
                    ' apostrophes doubled, so an empty or null J0010 becomes '' rather than NULL.
                    If dr("tb2_DIV") = 19 Then sql2 += ",J301001 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 20 Then sql2 += ",J301002 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 21 Then sql2 += ",J301003 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 22 Then sql2 += ",J301004 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 23 Then sql2 += ",J301005 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 24 Then sql2 += ",J301006 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 25 Then sql2 += ",J301007 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 26 Then sql2 += ",J301008 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 27 Then sql2 += ",J301009 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"

                    ' nullPos marks where the quoted part ends, so the NULL fill-in below only
                    ' touches the unquoted assignments appended after this point.
                    Dim nullPos As Integer = sql2.Length
                    ' From here on, values are written unquoted. J0011 to J0019 must therefore
                    ' hold values that read as SQL literals. An empty value (a null) would leave the
                    ' assignment with no right-hand side, so it is given NULL before the WHERE clause.
                    If dr("tb2_DIV") = 19 Then sql2 += ",J301101 =  " & dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 20 Then sql2 += ",J301102 =  " & dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 21 Then sql2 += ",J301103 =  " & dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 22 Then sql2 += ",J301104 =  " & dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 23 Then sql2 += ",J301105 =  " & dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 24 Then sql2 += ",J301106 =  " & dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 25 Then sql2 += ",J301107 =  " & dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 26 Then sql2 += ",J301108 =  " & dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 27 Then sql2 += ",J301109 =  " & dr("tb2_J0011").ToString

                    ' The same DIV-to-suffix rule applies, here J0012 into the J3012xx columns.
                    If dr("tb2_DIV") = 19 Then sql2 += ",J301201 =  " & dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 20 Then sql2 += ",J301202 =  " & dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 21 Then sql2 += ",J301203 =  " & dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 22 Then sql2 += ",J301204 =  " & dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 23 Then sql2 += ",J301205 =  " & dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 24 Then sql2 += ",J301206 =  " & dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 25 Then sql2 += ",J301207 =  " & dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 26 Then sql2 += ",J301208 =  " & dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 27 Then sql2 += ",J301209 =  " & dr("tb2_J0012").ToString

                    ' J0013 goes into the J3013xx columns by the same rule.
                    If dr("tb2_DIV") = 19 Then sql2 += ",J301301 =  " & dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 20 Then sql2 += ",J301302 =  " & dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 21 Then sql2 += ",J301303 =  " & dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 22 Then sql2 += ",J301304 =  " & dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 23 Then sql2 += ",J301305 =  " & dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 24 Then sql2 += ",J301306 =  " & dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 25 Then sql2 += ",J301307 =  " & dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 26 Then sql2 += ",J301308 =  " & dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 27 Then sql2 += ",J301309 =  " & dr("tb2_J0013").ToString

                    ' J0014 goes into the J3014xx columns by the same rule.
                    If dr("tb2_DIV") = 19 Then sql2 += ",J301401 =  " & dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 20 Then sql2 += ",J301402 =  " & dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 21 Then sql2 += ",J301403 =  " & dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 22 Then sql2 += ",J301404 =  " & dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 23 Then sql2 += ",J301405 =  " & dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 24 Then sql2 += ",J301406 =  " & dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 25 Then sql2 += ",J301407 =  " & dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 26 Then sql2 += ",J301408 =  " & dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 27 Then sql2 += ",J301409 =  " & dr("tb2_J0014").ToString

                    ' J0015 goes into the J3015xx columns by the same rule.
                    If dr("tb2_DIV") = 19 Then sql2 += ",J301501 =  " & dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 20 Then sql2 += ",J301502 =  " & dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 21 Then sql2 += ",J301503 =  " & dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 22 Then sql2 += ",J301504 =  " & dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 23 Then sql2 += ",J301505 =  " & dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 24 Then sql2 += ",J301506 =  " & dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 25 Then sql2 += ",J301507 =  " & dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 26 Then sql2 += ",J301508 =  " & dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 27 Then sql2 += ",J301509 =  " & dr("tb2_J0015").ToString

                    ' No J3016xx group is written; J0017 goes into the J3017xx columns by the same
                    ' rule.
                    If dr("tb2_DIV") = 19 Then sql2 += ",J301701 =  " & dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 20 Then sql2 += ",J301702 =  " & dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 21 Then sql2 += ",J301703 =  " & dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 22 Then sql2 += ",J301704 =  " & dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 23 Then sql2 += ",J301705 =  " & dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 24 Then sql2 += ",J301706 =  " & dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 25 Then sql2 += ",J301707 =  " & dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 26 Then sql2 += ",J301708 =  " & dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 27 Then sql2 += ",J301709 =  " & dr("tb2_J0017").ToString

                    ' J0018 goes into the J3018xx columns by the same rule.
                    If dr("tb2_DIV") = 19 Then sql2 += ",J301801 =  " & dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 20 Then sql2 += ",J301802 =  " & dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 21 Then sql2 += ",J301803 =  " & dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 22 Then sql2 += ",J301804 =  " & dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 23 Then sql2 += ",J301805 =  " & dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 24 Then sql2 += ",J301806 =  " & dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 25 Then sql2 += ",J301807 =  " & dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 26 Then sql2 += ",J301808 =  " & dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 27 Then sql2 += ",J301809 =  " & dr("tb2_J0018").ToString

                    ' J0019 gives the last assignment in the SET list. That is why a comma is
                    ' appended before the NULL fill-in: without it, an empty J0019 would not match
                    ' the pattern.
                    If dr("tb2_DIV") = 19 Then sql2 += ",J301901 =  " & dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 20 Then sql2 += ",J301902 =  " & dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 21 Then sql2 += ",J301903 =  " & dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 22 Then sql2 += ",J301904 =  " & dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 23 Then sql2 += ",J301905 =  " & dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 24 Then sql2 += ",J301906 =  " & dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 25 Then sql2 += ",J301907 =  " & dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 26 Then sql2 += ",J301908 =  " & dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 27 Then sql2 += ",J301909 =  " & dr("tb2_J0019").ToString


                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sql2 = sql2.Substring(0, nullPos) & (sql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' By now empty values have become NULL. For DIV 19 with J0011 empty and J0012
                    ' = 5, the tail ",J301101 =  ,J301201 =  5" gains a comma, becomes ",J301101 =
                    ' NULL,J301201 =  5," and then loses that comma again. The match depends on
                    ' the two spaces after each equals sign written above. TCD and HCD go in
                    ' unquoted and must render as numbers, while NENDO is quoted as before.
                    sql2 += " where NENDO = '" & dr("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"
                    ' This runs while dr is still open on the query. An exception here ends the
                    ' loop and goes to the Catch, which adds the method name to the message and
                    ' keeps the original as the inner exception.
                    db.ExecuteSql(sql2, -1)
                End While
            End If
            bln = True

        Catch ex As Exception
            ' エラーが発生した時の処理
            Throw New Exception("J07033FS7 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike, so the reader is disposed whether the loop
            ' finished or the Catch rethrew.
            If dr IsNot Nothing Then dr.Dispose()

        End Try

        ' Reached only when no exception escaped, so the value returned here is True.
        Return bln

    End Function

End Class

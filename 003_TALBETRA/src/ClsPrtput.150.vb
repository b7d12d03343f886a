' Copies values from JISY09F31 into JISYFINP3 for one NENDO and TCD, sending one UPDATE per joined
' source row. A single select joins the two tables on NENDO, TCD and HCD and keeps only DIV 19 to
' 25. The loop maps each DIV to a two-digit column slot (19 to 01, up to 25 to 07), so J0010 goes
' into J3010xx, J0011 into J3011xx, and so on up to J0019 into J3019xx. The filter values come
' from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must be set before the call. The reader stays open while
' the updates run, and it is disposed at the end whether or not an error occurs.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports TALBETRA.clsCmn

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been written, including when the select finds
    ''' nothing. On any error it throws rather than returning False. Each update is sent as soon as
    ''' its row is read, and this method does not roll back updates already sent when a later one
    ''' fails.
    ''' </summary>
    Public Function J08031FS7() As Boolean

        ' Declared outside the Try so the Finally block can reach it. If ExecuteSql2 throws before
        ' assigning it, it stays Nothing and the check there skips disposal.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' The function name is the return variable; False holds only until the loop completes,
        ' because failures leave through the rethrow instead.
        J08031FS7 = False

        Dim strSQL As String
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J301001 as tb1_J301001"
        strSQL += ",tb1.J301002 as tb1_J301002"
        strSQL += ",tb1.J301003 as tb1_J301003"
        strSQL += ",tb1.J301004 as tb1_J301004"
        strSQL += ",tb1.J301005 as tb1_J301005"
        strSQL += ",tb1.J301006 as tb1_J301006"
        strSQL += ",tb1.J301007 as tb1_J301007"
        strSQL += ",tb1.J301008 as tb1_J301008"
        strSQL += ",tb1.J301009 as tb1_J301009"
        strSQL += ",tb1.J301010 as tb1_J301010"
        strSQL += ",tb1.J301011 as tb1_J301011"
        strSQL += ",tb1.J301012 as tb1_J301012"
        strSQL += ",tb1.J301013 as tb1_J301013"
        strSQL += ",tb1.J301014 as tb1_J301014"
        strSQL += ",tb1.J301015 as tb1_J301015"
        strSQL += ",tb1.J301101 as tb1_J301101"
        strSQL += ",tb1.J301102 as tb1_J301102"
        strSQL += ",tb1.J301103 as tb1_J301103"
        strSQL += ",tb1.J301104 as tb1_J301104"
        strSQL += ",tb1.J301105 as tb1_J301105"
        strSQL += ",tb1.J301106 as tb1_J301106"
        strSQL += ",tb1.J301107 as tb1_J301107"
        strSQL += ",tb1.J301108 as tb1_J301108"
        strSQL += ",tb1.J301109 as tb1_J301109"
        strSQL += ",tb1.J301110 as tb1_J301110"
        strSQL += ",tb1.J301111 as tb1_J301111"
        strSQL += ",tb1.J301112 as tb1_J301112"
        strSQL += ",tb1.J301113 as tb1_J301113"
        strSQL += ",tb1.J301114 as tb1_J301114"
        strSQL += ",tb1.J301115 as tb1_J301115"
        strSQL += ",tb1.J301201 as tb1_J301201"
        strSQL += ",tb1.J301202 as tb1_J301202"
        strSQL += ",tb1.J301203 as tb1_J301203"
        strSQL += ",tb1.J301204 as tb1_J301204"
        strSQL += ",tb1.J301205 as tb1_J301205"
        strSQL += ",tb1.J301206 as tb1_J301206"
        strSQL += ",tb1.J301207 as tb1_J301207"
        strSQL += ",tb1.J301208 as tb1_J301208"
        strSQL += ",tb1.J301209 as tb1_J301209"
        strSQL += ",tb1.J301210 as tb1_J301210"
        strSQL += ",tb1.J301211 as tb1_J301211"
        strSQL += ",tb1.J301212 as tb1_J301212"
        strSQL += ",tb1.J301213 as tb1_J301213"
        strSQL += ",tb1.J301214 as tb1_J301214"
        strSQL += ",tb1.J301215 as tb1_J301215"
        strSQL += ",tb1.J301301 as tb1_J301301"
        strSQL += ",tb1.J301302 as tb1_J301302"
        strSQL += ",tb1.J301303 as tb1_J301303"
        strSQL += ",tb1.J301304 as tb1_J301304"
        strSQL += ",tb1.J301305 as tb1_J301305"
        strSQL += ",tb1.J301306 as tb1_J301306"
        strSQL += ",tb1.J301307 as tb1_J301307"
        strSQL += ",tb1.J301308 as tb1_J301308"
        strSQL += ",tb1.J301309 as tb1_J301309"
        strSQL += ",tb1.J301310 as tb1_J301310"
        strSQL += ",tb1.J301311 as tb1_J301311"
        strSQL += ",tb1.J301312 as tb1_J301312"
        strSQL += ",tb1.J301313 as tb1_J301313"
        strSQL += ",tb1.J301314 as tb1_J301314"
        strSQL += ",tb1.J301315 as tb1_J301315"
        strSQL += ",tb1.J301401 as tb1_J301401"
        strSQL += ",tb1.J301402 as tb1_J301402"
        strSQL += ",tb1.J301403 as tb1_J301403"
        strSQL += ",tb1.J301404 as tb1_J301404"
        strSQL += ",tb1.J301405 as tb1_J301405"
        strSQL += ",tb1.J301406 as tb1_J301406"
        strSQL += ",tb1.J301407 as tb1_J301407"
        strSQL += ",tb1.J301408 as tb1_J301408"
        strSQL += ",tb1.J301409 as tb1_J301409"
        strSQL += ",tb1.J301410 as tb1_J301410"
        strSQL += ",tb1.J301411 as tb1_J301411"
        strSQL += ",tb1.J301412 as tb1_J301412"
        strSQL += ",tb1.J301413 as tb1_J301413"
        strSQL += ",tb1.J301414 as tb1_J301414"
        strSQL += ",tb1.J301415 as tb1_J301415"
        strSQL += ",tb1.J301501 as tb1_J301501"
        strSQL += ",tb1.J301502 as tb1_J301502"
        strSQL += ",tb1.J301503 as tb1_J301503"
        strSQL += ",tb1.J301504 as tb1_J301504"
        strSQL += ",tb1.J301505 as tb1_J301505"
        strSQL += ",tb1.J301506 as tb1_J301506"
        strSQL += ",tb1.J301507 as tb1_J301507"
        strSQL += ",tb1.J301508 as tb1_J301508"
        strSQL += ",tb1.J301509 as tb1_J301509"
        strSQL += ",tb1.J301510 as tb1_J301510"
        strSQL += ",tb1.J301511 as tb1_J301511"
        strSQL += ",tb1.J301512 as tb1_J301512"
        strSQL += ",tb1.J301513 as tb1_J301513"
        strSQL += ",tb1.J301514 as tb1_J301514"
        strSQL += ",tb1.J301515 as tb1_J301515"
        strSQL += ",tb1.J301701 as tb1_J301701"
        strSQL += ",tb1.J301702 as tb1_J301702"
        strSQL += ",tb1.J301703 as tb1_J301703"
        strSQL += ",tb1.J301704 as tb1_J301704"
        strSQL += ",tb1.J301705 as tb1_J301705"
        strSQL += ",tb1.J301706 as tb1_J301706"
        strSQL += ",tb1.J301707 as tb1_J301707"
        strSQL += ",tb1.J301708 as tb1_J301708"
        strSQL += ",tb1.J301709 as tb1_J301709"
        strSQL += ",tb1.J301710 as tb1_J301710"
        strSQL += ",tb1.J301711 as tb1_J301711"
        strSQL += ",tb1.J301712 as tb1_J301712"
        strSQL += ",tb1.J301713 as tb1_J301713"
        strSQL += ",tb1.J301714 as tb1_J301714"
        strSQL += ",tb1.J301715 as tb1_J301715"
        strSQL += ",tb1.J301801 as tb1_J301801"
        strSQL += ",tb1.J301802 as tb1_J301802"
        strSQL += ",tb1.J301803 as tb1_J301803"
        strSQL += ",tb1.J301804 as tb1_J301804"
        strSQL += ",tb1.J301805 as tb1_J301805"
        strSQL += ",tb1.J301806 as tb1_J301806"
        strSQL += ",tb1.J301807 as tb1_J301807"
        strSQL += ",tb1.J301808 as tb1_J301808"
        strSQL += ",tb1.J301809 as tb1_J301809"
        strSQL += ",tb1.J301810 as tb1_J301810"
        strSQL += ",tb1.J301811 as tb1_J301811"
        strSQL += ",tb1.J301812 as tb1_J301812"
        strSQL += ",tb1.J301813 as tb1_J301813"
        strSQL += ",tb1.J301814 as tb1_J301814"
        strSQL += ",tb1.J301815 as tb1_J301815"
        strSQL += ",tb1.J301901 as tb1_J301901"
        strSQL += ",tb1.J301902 as tb1_J301902"
        strSQL += ",tb1.J301903 as tb1_J301903"
        strSQL += ",tb1.J301904 as tb1_J301904"
        strSQL += ",tb1.J301905 as tb1_J301905"
        strSQL += ",tb1.J301906 as tb1_J301906"
        strSQL += ",tb1.J301907 as tb1_J301907"
        strSQL += ",tb1.J301908 as tb1_J301908"
        strSQL += ",tb1.J301909 as tb1_J301909"
        strSQL += ",tb1.J301910 as tb1_J301910"
        strSQL += ",tb1.J301911 as tb1_J301911"
        strSQL += ",tb1.J301912 as tb1_J301912"
        strSQL += ",tb1.J301913 as tb1_J301913"
        strSQL += ",tb1.J301914 as tb1_J301914"
        strSQL += ",tb1.J301915 as tb1_J301915"
        strSQL += ",tb2.DIV as tb2_DIV"
        strSQL += ",tb2.J0010 as tb2_J0010"
        strSQL += ",tb2.J0011 as tb2_J0011"
        strSQL += ",tb2.J0012 as tb2_J0012"
        strSQL += ",tb2.J0013 as tb2_J0013"
        strSQL += ",tb2.J0014 as tb2_J0014"
        strSQL += ",tb2.J0015 as tb2_J0015"
        strSQL += ",tb2.J0017 as tb2_J0017"
        strSQL += ",tb2.J0018 as tb2_J0018"
        strSQL += ",tb2.J0019 as tb2_J0019"
        strSQL += " from JISYFINP3 as tb1"
        ' With the inner join, a JISYFINP3 row that has no JISY09F31 row in the DIV range is never
        ' updated. A key with several DIV rows produces several result rows, and each one updates
        ' a different column slot of the same target row.
        strSQL += " inner join JISY09F31 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' This range must stay in step with the If lines in the loop. A DIV outside 19 to 25 would
        ' match none of them and yield an update that only sets NENDO to itself.
        strSQL += " where tb2.DIV between 19 and 25"
        ' NENDO is compared as quoted text and TCD as an unquoted value, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must
        ' render as a numeric literal. If two joined rows shared a key and a DIV, the one read
        ' later would overwrite the earlier one's slot.
        strSQL += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The reader is used for both the loop and the column lookups by alias. The tb1_ and
            ' tb2_ prefixes in the select keep the two tables' same-named key columns apart.
            dr = db.ExecuteSql2(strSQL, -1)
            ' An empty result skips the loop and still reaches the True assignment.
            If dr.HasRows Then
                While dr.Read

                    Dim strUpd As String
                    strUpd = "UPDATE JISYFINP3 SET "
                    ' Assigning NENDO its own value gives the SET clause a fixed first item. Every
                    ' later assignment can then begin with a comma, whichever DIV the row carries.
                    strUpd += " NENDO =  " & "'" + dr("tb1_NENDO").ToString.Replace("'", "''") + "'"

                    ' Worked example: a row with DIV 21 matches only the third line of each group
                    ' below. It sets J301003 from J0010, J301103 from J0011, and so on to J301903,
                    ' leaving slots 01, 02 and 04 to 07 untouched. J0010 is the only value written
                    ' quoted, with single quotes doubled, so a NULL there becomes an empty string
                    ' rather than NULL.
                    If dr("tb2_DIV") = 19 Then strUpd += ",J301001 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 20 Then strUpd += ",J301002 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 21 Then strUpd += ",J301003 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 22 Then strUpd += ",J301004 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 23 Then strUpd += ",J301005 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 24 Then strUpd += ",J301006 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 25 Then strUpd += ",J301007 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"

                    ' Taken after the quoted J0010 assignment, so the NULL substitution scans only
                    ' the unquoted part. A J0010 text that happened to contain the matched pattern
                    ' would otherwise be rewritten.
                    Dim nullPos As Integer = strUpd.Length
                    ' J0011 to J0019 go in unquoted, exactly as ToString renders them. A NULL
                    ' renders as empty text, and that assignment is given NULL before the WHERE
                    ' clause is added. J0016 is not read, so the J3016xx columns are left alone.
                    If dr("tb2_DIV") = 19 Then strUpd += ",J301101 =  " + dr("tb2_J0011").ToString
                    ' Each group of seven lines keeps the same DIV-to-slot order as the J0010
                    ' group. Adding a DIV value means adding one line to every group, including
                    ' J0010.
                    If dr("tb2_DIV") = 20 Then strUpd += ",J301102 =  " + dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 21 Then strUpd += ",J301103 =  " + dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 22 Then strUpd += ",J301104 =  " + dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 23 Then strUpd += ",J301105 =  " + dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 24 Then strUpd += ",J301106 =  " + dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 25 Then strUpd += ",J301107 =  " + dr("tb2_J0011").ToString

                    If dr("tb2_DIV") = 19 Then strUpd += ",J301201 =  " + dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 20 Then strUpd += ",J301202 =  " + dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 21 Then strUpd += ",J301203 =  " + dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 22 Then strUpd += ",J301204 =  " + dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 23 Then strUpd += ",J301205 =  " + dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 24 Then strUpd += ",J301206 =  " + dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 25 Then strUpd += ",J301207 =  " + dr("tb2_J0012").ToString

                    If dr("tb2_DIV") = 19 Then strUpd += ",J301301 =  " + dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 20 Then strUpd += ",J301302 =  " + dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 21 Then strUpd += ",J301303 =  " + dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 22 Then strUpd += ",J301304 =  " + dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 23 Then strUpd += ",J301305 =  " + dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 24 Then strUpd += ",J301306 =  " + dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 25 Then strUpd += ",J301307 =  " + dr("tb2_J0013").ToString

                    If dr("tb2_DIV") = 19 Then strUpd += ",J301401 =  " + dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 20 Then strUpd += ",J301402 =  " + dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 21 Then strUpd += ",J301403 =  " + dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 22 Then strUpd += ",J301404 =  " + dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 23 Then strUpd += ",J301405 =  " + dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 24 Then strUpd += ",J301406 =  " + dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 25 Then strUpd += ",J301407 =  " + dr("tb2_J0014").ToString

                    If dr("tb2_DIV") = 19 Then strUpd += ",J301501 =  " + dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 20 Then strUpd += ",J301502 =  " + dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 21 Then strUpd += ",J301503 =  " + dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 22 Then strUpd += ",J301504 =  " + dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 23 Then strUpd += ",J301505 =  " + dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 24 Then strUpd += ",J301506 =  " + dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 25 Then strUpd += ",J301507 =  " + dr("tb2_J0015").ToString

                    ' The J0017 to J0019 groups follow straight after J0015, matching the gap in
                    ' the select list.
                    If dr("tb2_DIV") = 19 Then strUpd += ",J301701 =  " + dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 20 Then strUpd += ",J301702 =  " + dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 21 Then strUpd += ",J301703 =  " + dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 22 Then strUpd += ",J301704 =  " + dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 23 Then strUpd += ",J301705 =  " + dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 24 Then strUpd += ",J301706 =  " + dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 25 Then strUpd += ",J301707 =  " + dr("tb2_J0017").ToString

                    If dr("tb2_DIV") = 19 Then strUpd += ",J301801 =  " + dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 20 Then strUpd += ",J301802 =  " + dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 21 Then strUpd += ",J301803 =  " + dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 22 Then strUpd += ",J301804 =  " + dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 23 Then strUpd += ",J301805 =  " + dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 24 Then strUpd += ",J301806 =  " + dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 25 Then strUpd += ",J301807 =  " + dr("tb2_J0018").ToString

                    ' This is the last group before the substitution, so its assignment ends the
                    ' string. Only the appended comma in the next step lets an empty value here be
                    ' matched.
                    If dr("tb2_DIV") = 19 Then strUpd += ",J301901 =  " + dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 20 Then strUpd += ",J301902 =  " + dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 21 Then strUpd += ",J301903 =  " + dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 22 Then strUpd += ",J301904 =  " + dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 23 Then strUpd += ",J301905 =  " + dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 24 Then strUpd += ",J301906 =  " + dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 25 Then strUpd += ",J301907 =  " + dr("tb2_J0019").ToString

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strUpd = strUpd.Substring(0, nullPos) & (strUpd.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The substitution above depends on exactly two spaces after each equals sign;
                    ' changing that spacing in any group stops NULLs from being filled in. Trace
                    ' for DIV 21 with J0013 and J0019 NULL: the tail reads ",J301303 =  ,J301403 =
                    ' ...,J301903 =  " plus the added comma. Both gaps become "=  NULL,", and
                    ' TrimEnd then removes the trailing comma. The key comes from this row's tb1
                    ' columns, which the join made equal to tb2's, so the update targets the
                    ' JISYFINP3 row the select matched.
                    strUpd += " where NENDO = " & "'" & dr("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"
                    ' The affected-row count is not checked, so an update that matches nothing
                    ' passes silently. It runs while the reader is still positioned on the current
                    ' row.
                    Call db.ExecuteSql(strUpd, -1)

                End While
            End If

            ' Reached only after every row's update has been sent without an exception.
            J08031FS7 = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as the inner
            ' exception, so the caller sees where the failure arose along with its first cause.
            Throw New Exception("J08031FS7 " + ex.Message, ex)
        Finally
            ' Runs on success and after the rethrow alike, releasing the reader used across the
            ' loop.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

End Class

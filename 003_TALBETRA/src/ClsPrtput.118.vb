' Copies values from JISY08F41A into JISYFINP3 for one NENDO and TCD. For each joined row whose
' DIV lies between 19 and 27, it writes that row's J0010 to J0019 values into the JISYFINP3
' columns whose last two digits come from the DIV. One select joins the two tables on NENDO, TCD
' and HCD and is read row by row. Each row becomes a single UPDATE, built as text and run through
' db.ExecuteSql, so a JISYFINP3 row with several matching DIV rows is updated once per DIV. The
' reader stays open for the whole loop and is disposed in the Finally block, and any failure is
' rethrown with the method name in front of its message.
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Data.Odbc

Partial Public Class ClsPrtput

#Region "項目移行"
    ''' <summary>
    ''' Ｊ０７０４５ＦＳ７
    ''' 項目移行
    ''' </summary>
    Public Function J07045FS7() As Boolean

        ' The reader starts as Nothing so the Finally block can tell whether ExecuteSql2 ever
        ' handed one back before trying to dispose it.
        Dim ODBCDR As OdbcDataReader = Nothing
        Dim SqlString As String

        ' A caller never sees this False: the Catch block always rethrows, so any normal return
        ' carries the True set after the loop.
        J07045FS7 = False

        ' Each selected column gets a tb1_ or tb2_ alias, so the two tables' NENDO, TCD and HCD
        ' stay apart when the reader is indexed by name below.
        SqlString = "select "
        ' The tb1 list has nine groups of fifteen columns each: J3010xx to J3015xx and J3017xx to
        ' J3019xx, with no J3016 group. This matches the nine tb2 value columns J0010 to J0019,
        ' which also lack J0016. The updates below only ever write suffixes 01 to 09 of each
        ' group.
        SqlString += " tb1.NENDO as tb1_NENDO"
        SqlString += ",tb1.TCD as tb1_TCD"
        SqlString += ",tb1.HCD as tb1_HCD"
        SqlString += ",tb1.J301001 as tb1_J301001"
        SqlString += ",tb1.J301002 as tb1_J301002"
        SqlString += ",tb1.J301003 as tb1_J301003"
        SqlString += ",tb1.J301004 as tb1_J301004"
        SqlString += ",tb1.J301005 as tb1_J301005"
        SqlString += ",tb1.J301006 as tb1_J301006"
        SqlString += ",tb1.J301007 as tb1_J301007"
        SqlString += ",tb1.J301008 as tb1_J301008"
        SqlString += ",tb1.J301009 as tb1_J301009"
        SqlString += ",tb1.J301010 as tb1_J301010"
        SqlString += ",tb1.J301011 as tb1_J301011"
        SqlString += ",tb1.J301012 as tb1_J301012"
        SqlString += ",tb1.J301013 as tb1_J301013"
        SqlString += ",tb1.J301014 as tb1_J301014"
        SqlString += ",tb1.J301015 as tb1_J301015"
        SqlString += ",tb1.J301101 as tb1_J301101"
        SqlString += ",tb1.J301102 as tb1_J301102"
        SqlString += ",tb1.J301103 as tb1_J301103"
        SqlString += ",tb1.J301104 as tb1_J301104"
        SqlString += ",tb1.J301105 as tb1_J301105"
        SqlString += ",tb1.J301106 as tb1_J301106"
        SqlString += ",tb1.J301107 as tb1_J301107"
        SqlString += ",tb1.J301108 as tb1_J301108"
        SqlString += ",tb1.J301109 as tb1_J301109"
        SqlString += ",tb1.J301110 as tb1_J301110"
        SqlString += ",tb1.J301111 as tb1_J301111"
        SqlString += ",tb1.J301112 as tb1_J301112"
        SqlString += ",tb1.J301113 as tb1_J301113"
        SqlString += ",tb1.J301114 as tb1_J301114"
        SqlString += ",tb1.J301115 as tb1_J301115"
        SqlString += ",tb1.J301201 as tb1_J301201"
        SqlString += ",tb1.J301202 as tb1_J301202"
        SqlString += ",tb1.J301203 as tb1_J301203"
        SqlString += ",tb1.J301204 as tb1_J301204"
        SqlString += ",tb1.J301205 as tb1_J301205"
        SqlString += ",tb1.J301206 as tb1_J301206"
        SqlString += ",tb1.J301207 as tb1_J301207"
        SqlString += ",tb1.J301208 as tb1_J301208"
        SqlString += ",tb1.J301209 as tb1_J301209"
        SqlString += ",tb1.J301210 as tb1_J301210"
        SqlString += ",tb1.J301211 as tb1_J301211"
        SqlString += ",tb1.J301212 as tb1_J301212"
        SqlString += ",tb1.J301213 as tb1_J301213"
        SqlString += ",tb1.J301214 as tb1_J301214"
        SqlString += ",tb1.J301215 as tb1_J301215"
        SqlString += ",tb1.J301301 as tb1_J301301"
        SqlString += ",tb1.J301302 as tb1_J301302"
        SqlString += ",tb1.J301303 as tb1_J301303"
        SqlString += ",tb1.J301304 as tb1_J301304"
        SqlString += ",tb1.J301305 as tb1_J301305"
        SqlString += ",tb1.J301306 as tb1_J301306"
        SqlString += ",tb1.J301307 as tb1_J301307"
        SqlString += ",tb1.J301308 as tb1_J301308"
        SqlString += ",tb1.J301309 as tb1_J301309"
        SqlString += ",tb1.J301310 as tb1_J301310"
        SqlString += ",tb1.J301311 as tb1_J301311"
        SqlString += ",tb1.J301312 as tb1_J301312"
        SqlString += ",tb1.J301313 as tb1_J301313"
        SqlString += ",tb1.J301314 as tb1_J301314"
        SqlString += ",tb1.J301315 as tb1_J301315"
        SqlString += ",tb1.J301401 as tb1_J301401"
        SqlString += ",tb1.J301402 as tb1_J301402"
        SqlString += ",tb1.J301403 as tb1_J301403"
        SqlString += ",tb1.J301404 as tb1_J301404"
        SqlString += ",tb1.J301405 as tb1_J301405"
        SqlString += ",tb1.J301406 as tb1_J301406"
        SqlString += ",tb1.J301407 as tb1_J301407"
        SqlString += ",tb1.J301408 as tb1_J301408"
        SqlString += ",tb1.J301409 as tb1_J301409"
        SqlString += ",tb1.J301410 as tb1_J301410"
        SqlString += ",tb1.J301411 as tb1_J301411"
        SqlString += ",tb1.J301412 as tb1_J301412"
        SqlString += ",tb1.J301413 as tb1_J301413"
        SqlString += ",tb1.J301414 as tb1_J301414"
        SqlString += ",tb1.J301415 as tb1_J301415"
        SqlString += ",tb1.J301501 as tb1_J301501"
        SqlString += ",tb1.J301502 as tb1_J301502"
        SqlString += ",tb1.J301503 as tb1_J301503"
        SqlString += ",tb1.J301504 as tb1_J301504"
        SqlString += ",tb1.J301505 as tb1_J301505"
        SqlString += ",tb1.J301506 as tb1_J301506"
        SqlString += ",tb1.J301507 as tb1_J301507"
        SqlString += ",tb1.J301508 as tb1_J301508"
        SqlString += ",tb1.J301509 as tb1_J301509"
        SqlString += ",tb1.J301510 as tb1_J301510"
        SqlString += ",tb1.J301511 as tb1_J301511"
        SqlString += ",tb1.J301512 as tb1_J301512"
        SqlString += ",tb1.J301513 as tb1_J301513"
        SqlString += ",tb1.J301514 as tb1_J301514"
        SqlString += ",tb1.J301515 as tb1_J301515"
        SqlString += ",tb1.J301701 as tb1_J301701"
        SqlString += ",tb1.J301702 as tb1_J301702"
        SqlString += ",tb1.J301703 as tb1_J301703"
        SqlString += ",tb1.J301704 as tb1_J301704"
        SqlString += ",tb1.J301705 as tb1_J301705"
        SqlString += ",tb1.J301706 as tb1_J301706"
        SqlString += ",tb1.J301707 as tb1_J301707"
        SqlString += ",tb1.J301708 as tb1_J301708"
        SqlString += ",tb1.J301709 as tb1_J301709"
        SqlString += ",tb1.J301710 as tb1_J301710"
        SqlString += ",tb1.J301711 as tb1_J301711"
        SqlString += ",tb1.J301712 as tb1_J301712"
        SqlString += ",tb1.J301713 as tb1_J301713"
        SqlString += ",tb1.J301714 as tb1_J301714"
        SqlString += ",tb1.J301715 as tb1_J301715"
        SqlString += ",tb1.J301801 as tb1_J301801"
        SqlString += ",tb1.J301802 as tb1_J301802"
        SqlString += ",tb1.J301803 as tb1_J301803"
        SqlString += ",tb1.J301804 as tb1_J301804"
        SqlString += ",tb1.J301805 as tb1_J301805"
        SqlString += ",tb1.J301806 as tb1_J301806"
        SqlString += ",tb1.J301807 as tb1_J301807"
        SqlString += ",tb1.J301808 as tb1_J301808"
        SqlString += ",tb1.J301809 as tb1_J301809"
        SqlString += ",tb1.J301810 as tb1_J301810"
        SqlString += ",tb1.J301811 as tb1_J301811"
        SqlString += ",tb1.J301812 as tb1_J301812"
        SqlString += ",tb1.J301813 as tb1_J301813"
        SqlString += ",tb1.J301814 as tb1_J301814"
        SqlString += ",tb1.J301815 as tb1_J301815"
        SqlString += ",tb1.J301901 as tb1_J301901"
        SqlString += ",tb1.J301902 as tb1_J301902"
        SqlString += ",tb1.J301903 as tb1_J301903"
        SqlString += ",tb1.J301904 as tb1_J301904"
        SqlString += ",tb1.J301905 as tb1_J301905"
        SqlString += ",tb1.J301906 as tb1_J301906"
        SqlString += ",tb1.J301907 as tb1_J301907"
        SqlString += ",tb1.J301908 as tb1_J301908"
        SqlString += ",tb1.J301909 as tb1_J301909"
        SqlString += ",tb1.J301910 as tb1_J301910"
        SqlString += ",tb1.J301911 as tb1_J301911"
        SqlString += ",tb1.J301912 as tb1_J301912"
        SqlString += ",tb1.J301913 as tb1_J301913"
        SqlString += ",tb1.J301914 as tb1_J301914"
        SqlString += ",tb1.J301915 as tb1_J301915"

        ' DIV picks which two-digit suffix the update writes to, and J0010 to J0019 are the values
        ' that get copied.
        SqlString += ",tb2.DIV as tb2_DIV"
        SqlString += ",tb2.J0010 as tb2_J0010"
        SqlString += ",tb2.J0011 as tb2_J0011"
        SqlString += ",tb2.J0012 as tb2_J0012"
        SqlString += ",tb2.J0013 as tb2_J0013"
        SqlString += ",tb2.J0014 as tb2_J0014"
        SqlString += ",tb2.J0015 as tb2_J0015"
        SqlString += ",tb2.J0017 as tb2_J0017"
        SqlString += ",tb2.J0018 as tb2_J0018"
        SqlString += ",tb2.J0019 as tb2_J0019"

        ' JISYFINP3 is the table the loop updates. JISY08F41A, joined below, supplies the values.
        SqlString += " from JISYFINP3 as tb1"
        ' This is an inner join, so a JISYFINP3 row with no JISY08F41A row of the same NENDO, TCD
        ' and HCD is not returned and is left untouched. One JISYFINP3 row can come back several
        ' times, once per matching DIV.
        SqlString += " inner join JISY08F41A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Only DIV 19 through 27 is read. These are exactly the nine values that the If blocks
        ' below map to suffixes 01 through 09, so every row reaching the loop matches one block in
        ' each group.
        SqlString += " where tb2.DIV between 19 and 27"
        ' NENDO is compared as a quoted string with single quotes doubled, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' goes in bare, so its text must form a valid numeric literal. Ordering by DIV runs each
        ' key's updates in ascending DIV order. Different DIVs write different columns, so only
        ' two rows sharing both key and DIV could overwrite each other's values.
        SqlString += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' ExecuteSql2 returns a data reader that the loop below consumes one row at a time.
            ' Each UPDATE is sent while this reader is still open.
            ODBCDR = db.ExecuteSql2(SqlString, -1)
            ' With no joined rows the loop is skipped entirely, JISYFINP3 is left unchanged, and
            ' the method still returns True.
            If ODBCDR.HasRows = True Then
                While ODBCDR.Read = True
                    ' A new statement string is started for every joined row, so each row produces
                    ' exactly one UPDATE and no assignments carry over between rows.
                    Dim sqlupstr As String
                    sqlupstr = "UPDATE JISYFINP3 SET "
                    ' Setting NENDO to its own value gives the SET list a first assignment without
                    ' a leading comma. Every assignment added later can then begin with a comma,
                    ' whichever DIV the row has.
                    sqlupstr += " NENDO =  " & ("'" + Replace(ODBCDR("tb1_NENDO").ToString, "'", "''") + "'")

                    ' The target suffix is DIV minus 18, so DIV 19 writes J301001 and DIV 27
                    ' writes J301009. J0010 is the only value written quoted, with single quotes
                    ' doubled. A null J0010 reads as an empty string here and is stored as ''
                    ' rather than NULL.
                    If ODBCDR("tb2_DIV") = 19 Then
                        sqlupstr += ",J301001 =  " & ("'" + Replace(ODBCDR("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    ' Each test compares the boxed reader field with an integer at run time. Only
                    ' one of the nine tests in a group can be true for a given row.
                    If ODBCDR("tb2_DIV") = 20 Then
                        sqlupstr += ",J301002 =  " & ("'" + Replace(ODBCDR("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If ODBCDR("tb2_DIV") = 21 Then
                        sqlupstr += ",J301003 =  " & ("'" + Replace(ODBCDR("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If ODBCDR("tb2_DIV") = 22 Then
                        sqlupstr += ",J301004 =  " & ("'" + Replace(ODBCDR("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If ODBCDR("tb2_DIV") = 23 Then
                        sqlupstr += ",J301005 =  " & ("'" + Replace(ODBCDR("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If ODBCDR("tb2_DIV") = 24 Then
                        sqlupstr += ",J301006 =  " & ("'" + Replace(ODBCDR("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If ODBCDR("tb2_DIV") = 25 Then
                        sqlupstr += ",J301007 =  " & ("'" + Replace(ODBCDR("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If ODBCDR("tb2_DIV") = 26 Then
                        sqlupstr += ",J301008 =  " & ("'" + Replace(ODBCDR("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If ODBCDR("tb2_DIV") = 27 Then
                        sqlupstr += ",J301009 =  " & ("'" + Replace(ODBCDR("tb2_J0010").ToString, "'", "''") + "'")
                    End If

                    ' nullPos marks the end of the quoted J0010 assignment. The NULL substitution
                    ' after the last group works only on text from this point on, so it never
                    ' touches the quoted value.
                    Dim nullPos As Integer = sqlupstr.Length
                    ' J0011 to J0019 go in unquoted, so their text must be a valid numeric
                    ' literal. A null reads as an empty string here and leaves the assignment with
                    ' nothing after the equals sign; it is given NULL before the WHERE clause is added.
                    If ODBCDR("tb2_DIV") = 19 Then
                        ' For example, a row with DIV 23 and a J0011 of 5 adds ",J301105 =  5"
                        ' here, and the same row gets suffix 05 in every group that follows.
                        sqlupstr += ",J301101 =  " & ODBCDR("tb2_J0011").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 20 Then
                        sqlupstr += ",J301102 =  " & ODBCDR("tb2_J0011").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 21 Then
                        sqlupstr += ",J301103 =  " & ODBCDR("tb2_J0011").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 22 Then
                        sqlupstr += ",J301104 =  " & ODBCDR("tb2_J0011").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 23 Then
                        sqlupstr += ",J301105 =  " & ODBCDR("tb2_J0011").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 24 Then
                        sqlupstr += ",J301106 =  " & ODBCDR("tb2_J0011").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 25 Then
                        sqlupstr += ",J301107 =  " & ODBCDR("tb2_J0011").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 26 Then
                        sqlupstr += ",J301108 =  " & ODBCDR("tb2_J0011").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 27 Then
                        sqlupstr += ",J301109 =  " & ODBCDR("tb2_J0011").ToString
                    End If

                    ' J0012 goes to the J3012xx columns, using the same DIV-minus-18 suffix and
                    ' the same unquoted form as the J0011 group.
                    If ODBCDR("tb2_DIV") = 19 Then
                        sqlupstr += ",J301201 =  " & ODBCDR("tb2_J0012").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 20 Then
                        sqlupstr += ",J301202 =  " & ODBCDR("tb2_J0012").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 21 Then
                        sqlupstr += ",J301203 =  " & ODBCDR("tb2_J0012").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 22 Then
                        sqlupstr += ",J301204 =  " & ODBCDR("tb2_J0012").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 23 Then
                        sqlupstr += ",J301205 =  " & ODBCDR("tb2_J0012").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 24 Then
                        sqlupstr += ",J301206 =  " & ODBCDR("tb2_J0012").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 25 Then
                        sqlupstr += ",J301207 =  " & ODBCDR("tb2_J0012").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 26 Then
                        sqlupstr += ",J301208 =  " & ODBCDR("tb2_J0012").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 27 Then
                        sqlupstr += ",J301209 =  " & ODBCDR("tb2_J0012").ToString
                    End If

                    ' J0013 goes to J3013xx with the same suffix rule. A DIV 20 row writes J301302
                    ' here.
                    If ODBCDR("tb2_DIV") = 19 Then
                        sqlupstr += ",J301301 =  " & ODBCDR("tb2_J0013").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 20 Then
                        sqlupstr += ",J301302 =  " & ODBCDR("tb2_J0013").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 21 Then
                        sqlupstr += ",J301303 =  " & ODBCDR("tb2_J0013").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 22 Then
                        sqlupstr += ",J301304 =  " & ODBCDR("tb2_J0013").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 23 Then
                        sqlupstr += ",J301305 =  " & ODBCDR("tb2_J0013").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 24 Then
                        sqlupstr += ",J301306 =  " & ODBCDR("tb2_J0013").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 25 Then
                        sqlupstr += ",J301307 =  " & ODBCDR("tb2_J0013").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 26 Then
                        sqlupstr += ",J301308 =  " & ODBCDR("tb2_J0013").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 27 Then
                        sqlupstr += ",J301309 =  " & ODBCDR("tb2_J0013").ToString
                    End If

                    ' J0014 goes to J3014xx, following the same nine-way pattern.
                    If ODBCDR("tb2_DIV") = 19 Then
                        sqlupstr += ",J301401 =  " & ODBCDR("tb2_J0014").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 20 Then
                        sqlupstr += ",J301402 =  " & ODBCDR("tb2_J0014").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 21 Then
                        sqlupstr += ",J301403 =  " & ODBCDR("tb2_J0014").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 22 Then
                        sqlupstr += ",J301404 =  " & ODBCDR("tb2_J0014").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 23 Then
                        sqlupstr += ",J301405 =  " & ODBCDR("tb2_J0014").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 24 Then
                        sqlupstr += ",J301406 =  " & ODBCDR("tb2_J0014").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 25 Then
                        sqlupstr += ",J301407 =  " & ODBCDR("tb2_J0014").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 26 Then
                        sqlupstr += ",J301408 =  " & ODBCDR("tb2_J0014").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 27 Then
                        sqlupstr += ",J301409 =  " & ODBCDR("tb2_J0014").ToString
                    End If

                    ' J0015 goes to J3015xx. This is the last group before the numbering skips 16.
                    If ODBCDR("tb2_DIV") = 19 Then
                        sqlupstr += ",J301501 =  " & ODBCDR("tb2_J0015").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 20 Then
                        sqlupstr += ",J301502 =  " & ODBCDR("tb2_J0015").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 21 Then
                        sqlupstr += ",J301503 =  " & ODBCDR("tb2_J0015").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 22 Then
                        sqlupstr += ",J301504 =  " & ODBCDR("tb2_J0015").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 23 Then
                        sqlupstr += ",J301505 =  " & ODBCDR("tb2_J0015").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 24 Then
                        sqlupstr += ",J301506 =  " & ODBCDR("tb2_J0015").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 25 Then
                        sqlupstr += ",J301507 =  " & ODBCDR("tb2_J0015").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 26 Then
                        sqlupstr += ",J301508 =  " & ODBCDR("tb2_J0015").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 27 Then
                        sqlupstr += ",J301509 =  " & ODBCDR("tb2_J0015").ToString
                    End If

                    ' After J0015 the mapping jumps to J0017 and J3017xx. Neither table's column
                    ' list has a 16 group, so no J3016xx column is ever written.
                    If ODBCDR("tb2_DIV") = 19 Then
                        sqlupstr += ",J301701 =  " & ODBCDR("tb2_J0017").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 20 Then
                        sqlupstr += ",J301702 =  " & ODBCDR("tb2_J0017").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 21 Then
                        sqlupstr += ",J301703 =  " & ODBCDR("tb2_J0017").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 22 Then
                        sqlupstr += ",J301704 =  " & ODBCDR("tb2_J0017").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 23 Then
                        sqlupstr += ",J301705 =  " & ODBCDR("tb2_J0017").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 24 Then
                        sqlupstr += ",J301706 =  " & ODBCDR("tb2_J0017").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 25 Then
                        sqlupstr += ",J301707 =  " & ODBCDR("tb2_J0017").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 26 Then
                        sqlupstr += ",J301708 =  " & ODBCDR("tb2_J0017").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 27 Then
                        sqlupstr += ",J301709 =  " & ODBCDR("tb2_J0017").ToString
                    End If

                    ' J0018 goes to J3018xx with the same suffix rule.
                    If ODBCDR("tb2_DIV") = 19 Then
                        sqlupstr += ",J301801 =  " & ODBCDR("tb2_J0018").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 20 Then
                        sqlupstr += ",J301802 =  " & ODBCDR("tb2_J0018").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 21 Then
                        sqlupstr += ",J301803 =  " & ODBCDR("tb2_J0018").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 22 Then
                        sqlupstr += ",J301804 =  " & ODBCDR("tb2_J0018").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 23 Then
                        sqlupstr += ",J301805 =  " & ODBCDR("tb2_J0018").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 24 Then
                        sqlupstr += ",J301806 =  " & ODBCDR("tb2_J0018").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 25 Then
                        sqlupstr += ",J301807 =  " & ODBCDR("tb2_J0018").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 26 Then
                        sqlupstr += ",J301808 =  " & ODBCDR("tb2_J0018").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 27 Then
                        sqlupstr += ",J301809 =  " & ODBCDR("tb2_J0018").ToString
                    End If

                    ' J0019 goes to J3019xx. This is the last assignment group, so whatever text
                    ' it leaves is the end of the SET list.
                    If ODBCDR("tb2_DIV") = 19 Then
                        sqlupstr += ",J301901 =  " & ODBCDR("tb2_J0019").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 20 Then
                        sqlupstr += ",J301902 =  " & ODBCDR("tb2_J0019").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 21 Then
                        sqlupstr += ",J301903 =  " & ODBCDR("tb2_J0019").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 22 Then
                        sqlupstr += ",J301904 =  " & ODBCDR("tb2_J0019").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 23 Then
                        sqlupstr += ",J301905 =  " & ODBCDR("tb2_J0019").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 24 Then
                        sqlupstr += ",J301906 =  " & ODBCDR("tb2_J0019").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 25 Then
                        sqlupstr += ",J301907 =  " & ODBCDR("tb2_J0019").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 26 Then
                        sqlupstr += ",J301908 =  " & ODBCDR("tb2_J0019").ToString
                    End If
                    If ODBCDR("tb2_DIV") = 27 Then
                        sqlupstr += ",J301909 =  " & ODBCDR("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sqlupstr = sqlupstr.Substring(0, nullPos) & (sqlupstr.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The line above appends one comma, so the final assignment also ends in "=
                    ' ,". It turns each such match into "=  NULL," and then trims the added comma.
                    ' Traced example: if DIV 20 has a null J0013, the tail ",J301302 =  ,J301402 =
                    ' 4," becomes ",J301302 =  NULL,J301402 =  4". The WHERE then reuses this
                    ' row's tb1 key values, so the update reaches only the JISYFINP3 row that
                    ' produced it. TCD and HCD go in unquoted, as in the select.
                    sqlupstr += " where NENDO = '" & Replace(ODBCDR("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & ODBCDR("tb1_TCD") & " and HCD = " & ODBCDR("tb1_HCD") & ";"

                    ' The UPDATE runs as soon as it is built, before the next Read. An exception
                    ' from it ends the loop and goes straight to the Catch block, skipping any
                    ' rows not yet read.
                    db.ExecuteSql(sqlupstr, -1)
                End While
            End If

            ' This is reached only after every joined row has been read and its UPDATE has run
            ' without an exception.
            J07045FS7 = True

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name is prefixed to
            ' the message so the failing step shows in whatever the caller reports.
            Throw New Exception("J07045FS7 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure. The Nothing check covers the case where
            ' ExecuteSql2 throws before any reader was assigned.
            If ODBCDR IsNot Nothing Then
                ODBCDR.Dispose()
            End If
        End Try

    End Function
#End Region

End Class

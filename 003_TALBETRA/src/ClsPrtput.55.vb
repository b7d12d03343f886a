' Copies values from JISY08F21E rows with DIV 19 through 27 into the matching JISYFINP3 rows for
' the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One join query, keyed on NENDO, TCD and HCD,
' reads both tables, and the method walks it row by row. For each joined row it builds one UPDATE
' whose target columns are chosen by DIV, and it runs that UPDATE through db before reading the
' next row. The reader stays open during these updates and is disposed in Finally. Any failure is
' rethrown with the method name in front.
Option Explicit On

Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Imports iTextSharp

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been read and its UPDATE run, including when the
    ''' query matches nothing. Any exception is rethrown from the Catch block, so a caller gets
    ''' either True or an exception, never False.
    ''' </summary>
    Public Function J07024FS7() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever handed back a
        ' reader before something failed.
        Dim rd As OdbcDataReader = Nothing
        Dim bRtn As Boolean = False
        ' Every selected column gets an alias with the prefix tb1_ or tb2_, because both tables
        ' have NENDO, TCD and HCD. The loop reads values only by these aliases, so renaming an
        ' alias also means changing the matching rd(...) lookup further down.
        Dim strsql As String = "select "
        ' Of the tb1 columns, the loop reads only the three key columns, and only to build the
        ' WHERE clause of each UPDATE.
        strsql &= " tb1.NENDO as tb1_NENDO"
        strsql &= ",tb1.TCD as tb1_TCD"
        strsql &= ",tb1.HCD as tb1_HCD"
        strsql &= ",tb1.J301001 as tb1_J301001"
        strsql &= ",tb1.J301002 as tb1_J301002"
        strsql &= ",tb1.J301003 as tb1_J301003"
        strsql &= ",tb1.J301004 as tb1_J301004"
        strsql &= ",tb1.J301005 as tb1_J301005"
        strsql &= ",tb1.J301006 as tb1_J301006"
        strsql &= ",tb1.J301007 as tb1_J301007"
        strsql &= ",tb1.J301008 as tb1_J301008"
        strsql &= ",tb1.J301009 as tb1_J301009"
        strsql &= ",tb1.J301010 as tb1_J301010"
        strsql &= ",tb1.J301011 as tb1_J301011"
        strsql &= ",tb1.J301012 as tb1_J301012"
        strsql &= ",tb1.J301013 as tb1_J301013"
        strsql &= ",tb1.J301014 as tb1_J301014"
        strsql &= ",tb1.J301015 as tb1_J301015"
        strsql &= ",tb1.J301101 as tb1_J301101"
        strsql &= ",tb1.J301102 as tb1_J301102"
        strsql &= ",tb1.J301103 as tb1_J301103"
        strsql &= ",tb1.J301104 as tb1_J301104"
        strsql &= ",tb1.J301105 as tb1_J301105"
        strsql &= ",tb1.J301106 as tb1_J301106"
        strsql &= ",tb1.J301107 as tb1_J301107"
        strsql &= ",tb1.J301108 as tb1_J301108"
        strsql &= ",tb1.J301109 as tb1_J301109"
        strsql &= ",tb1.J301110 as tb1_J301110"
        strsql &= ",tb1.J301111 as tb1_J301111"
        strsql &= ",tb1.J301112 as tb1_J301112"
        strsql &= ",tb1.J301113 as tb1_J301113"
        strsql &= ",tb1.J301114 as tb1_J301114"
        strsql &= ",tb1.J301115 as tb1_J301115"
        strsql &= ",tb1.J301201 as tb1_J301201"
        strsql &= ",tb1.J301202 as tb1_J301202"
        strsql &= ",tb1.J301203 as tb1_J301203"
        strsql &= ",tb1.J301204 as tb1_J301204"
        strsql &= ",tb1.J301205 as tb1_J301205"
        strsql &= ",tb1.J301206 as tb1_J301206"
        strsql &= ",tb1.J301207 as tb1_J301207"
        strsql &= ",tb1.J301208 as tb1_J301208"
        strsql &= ",tb1.J301209 as tb1_J301209"
        strsql &= ",tb1.J301210 as tb1_J301210"
        strsql &= ",tb1.J301211 as tb1_J301211"
        strsql &= ",tb1.J301212 as tb1_J301212"
        strsql &= ",tb1.J301213 as tb1_J301213"
        strsql &= ",tb1.J301214 as tb1_J301214"
        strsql &= ",tb1.J301215 as tb1_J301215"
        strsql &= ",tb1.J301301 as tb1_J301301"
        strsql &= ",tb1.J301302 as tb1_J301302"
        strsql &= ",tb1.J301303 as tb1_J301303"
        strsql &= ",tb1.J301304 as tb1_J301304"
        strsql &= ",tb1.J301305 as tb1_J301305"
        strsql &= ",tb1.J301306 as tb1_J301306"
        strsql &= ",tb1.J301307 as tb1_J301307"
        strsql &= ",tb1.J301308 as tb1_J301308"
        strsql &= ",tb1.J301309 as tb1_J301309"
        strsql &= ",tb1.J301310 as tb1_J301310"
        strsql &= ",tb1.J301311 as tb1_J301311"
        strsql &= ",tb1.J301312 as tb1_J301312"
        strsql &= ",tb1.J301313 as tb1_J301313"
        strsql &= ",tb1.J301314 as tb1_J301314"
        strsql &= ",tb1.J301315 as tb1_J301315"
        strsql &= ",tb1.J301401 as tb1_J301401"
        strsql &= ",tb1.J301402 as tb1_J301402"
        strsql &= ",tb1.J301403 as tb1_J301403"
        strsql &= ",tb1.J301404 as tb1_J301404"
        strsql &= ",tb1.J301405 as tb1_J301405"
        strsql &= ",tb1.J301406 as tb1_J301406"
        strsql &= ",tb1.J301407 as tb1_J301407"
        strsql &= ",tb1.J301408 as tb1_J301408"
        strsql &= ",tb1.J301409 as tb1_J301409"
        strsql &= ",tb1.J301410 as tb1_J301410"
        strsql &= ",tb1.J301411 as tb1_J301411"
        strsql &= ",tb1.J301412 as tb1_J301412"
        strsql &= ",tb1.J301413 as tb1_J301413"
        strsql &= ",tb1.J301414 as tb1_J301414"
        strsql &= ",tb1.J301415 as tb1_J301415"
        strsql &= ",tb1.J301501 as tb1_J301501"
        strsql &= ",tb1.J301502 as tb1_J301502"
        strsql &= ",tb1.J301503 as tb1_J301503"
        strsql &= ",tb1.J301504 as tb1_J301504"
        strsql &= ",tb1.J301505 as tb1_J301505"
        strsql &= ",tb1.J301506 as tb1_J301506"
        strsql &= ",tb1.J301507 as tb1_J301507"
        strsql &= ",tb1.J301508 as tb1_J301508"
        strsql &= ",tb1.J301509 as tb1_J301509"
        strsql &= ",tb1.J301510 as tb1_J301510"
        strsql &= ",tb1.J301511 as tb1_J301511"
        strsql &= ",tb1.J301512 as tb1_J301512"
        strsql &= ",tb1.J301513 as tb1_J301513"
        strsql &= ",tb1.J301514 as tb1_J301514"
        strsql &= ",tb1.J301515 as tb1_J301515"
        strsql &= ",tb1.J301701 as tb1_J301701"
        strsql &= ",tb1.J301702 as tb1_J301702"
        strsql &= ",tb1.J301703 as tb1_J301703"
        strsql &= ",tb1.J301704 as tb1_J301704"
        strsql &= ",tb1.J301705 as tb1_J301705"
        strsql &= ",tb1.J301706 as tb1_J301706"
        strsql &= ",tb1.J301707 as tb1_J301707"
        strsql &= ",tb1.J301708 as tb1_J301708"
        strsql &= ",tb1.J301709 as tb1_J301709"
        strsql &= ",tb1.J301710 as tb1_J301710"
        strsql &= ",tb1.J301711 as tb1_J301711"
        strsql &= ",tb1.J301712 as tb1_J301712"
        strsql &= ",tb1.J301713 as tb1_J301713"
        strsql &= ",tb1.J301714 as tb1_J301714"
        strsql &= ",tb1.J301715 as tb1_J301715"
        strsql &= ",tb1.J301801 as tb1_J301801"
        strsql &= ",tb1.J301802 as tb1_J301802"
        strsql &= ",tb1.J301803 as tb1_J301803"
        strsql &= ",tb1.J301804 as tb1_J301804"
        strsql &= ",tb1.J301805 as tb1_J301805"
        strsql &= ",tb1.J301806 as tb1_J301806"
        strsql &= ",tb1.J301807 as tb1_J301807"
        strsql &= ",tb1.J301808 as tb1_J301808"
        strsql &= ",tb1.J301809 as tb1_J301809"
        strsql &= ",tb1.J301810 as tb1_J301810"
        strsql &= ",tb1.J301811 as tb1_J301811"
        strsql &= ",tb1.J301812 as tb1_J301812"
        strsql &= ",tb1.J301813 as tb1_J301813"
        strsql &= ",tb1.J301814 as tb1_J301814"
        strsql &= ",tb1.J301815 as tb1_J301815"
        strsql &= ",tb1.J301901 as tb1_J301901"
        strsql &= ",tb1.J301902 as tb1_J301902"
        strsql &= ",tb1.J301903 as tb1_J301903"
        strsql &= ",tb1.J301904 as tb1_J301904"
        strsql &= ",tb1.J301905 as tb1_J301905"
        strsql &= ",tb1.J301906 as tb1_J301906"
        strsql &= ",tb1.J301907 as tb1_J301907"
        strsql &= ",tb1.J301908 as tb1_J301908"
        strsql &= ",tb1.J301909 as tb1_J301909"
        strsql &= ",tb1.J301910 as tb1_J301910"
        strsql &= ",tb1.J301911 as tb1_J301911"
        strsql &= ",tb1.J301912 as tb1_J301912"
        strsql &= ",tb1.J301913 as tb1_J301913"
        strsql &= ",tb1.J301914 as tb1_J301914"
        strsql &= ",tb1.J301915 as tb1_J301915"
        ' DIV picks the target slot. J0010 through J0019, with J0016 absent, are the source
        ' values. J0010 is written as quoted text and the others as bare literals.
        strsql &= ",tb2.DIV as tb2_DIV"
        strsql &= ",tb2.J0010 as tb2_J0010"
        strsql &= ",tb2.J0011 as tb2_J0011"
        strsql &= ",tb2.J0012 as tb2_J0012"
        strsql &= ",tb2.J0013 as tb2_J0013"
        strsql &= ",tb2.J0014 as tb2_J0014"
        strsql &= ",tb2.J0015 as tb2_J0015"
        strsql &= ",tb2.J0017 as tb2_J0017"
        strsql &= ",tb2.J0018 as tb2_J0018"
        strsql &= ",tb2.J0019 as tb2_J0019"
        strsql &= " from JISYFINP3 as tb1"
        ' Because this is an inner join, a JISYFINP3 row with no JISY08F21E row in the DIV range
        ' is not returned and is left unchanged. A JISYFINP3 row matched by several DIV values
        ' comes back once per DIV.
        strsql &= " inner join JISY08F21E as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The nine DIV values 19 to 27 map to the column suffixes 01 to 09, so slot = DIV - 18.
        ' For example, DIV 19 writes J301001 and DIV 27 writes J301009.
        strsql &= " where tb2.DIV between 19 and 27"
        ' The year is quoted, with any single quote doubled. The TCD value is appended unquoted,
        ' so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must render as a numeric literal. Ordering by DIV makes the updates
        ' for one key run in ascending slot order.
        strsql &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' ExecuteSql2 returns the open reader used by the loop, and the -1 argument is passed
            ' through as it stands. If this call throws, rd stays Nothing.
            rd = db.ExecuteSql2(strsql, -1)
            ' With no rows, the loop is skipped, no UPDATE runs, and the method still reaches bRtn
            ' = True.
            If rd.HasRows Then
                While rd.Read
                    ' A fresh UPDATE is built for every joined row, so each statement writes only
                    ' the nine slot columns for that row's DIV.
                    Dim usql As String = "UPDATE JISYFINP3 SET "
                    ' NENDO is set to its own value. This changes no data, but it gives the SET
                    ' list a fixed first item, so every later assignment can start with a comma.
                    usql += " NENDO =  " & "'" & rd("tb1_NENDO").ToString.Replace("'", "''") & "'"
                    ' DIV comes back as an Object and is compared with an integer literal, so the
                    ' conversion happens at run time. Within each group of nine tests, exactly one
                    ' matches, because the WHERE clause limits DIV to 19 through 27. For DIV 23
                    ' this group writes J301005.
                    If rd("tb2_DIV") = 19 Then
                        usql += ",J301001 =  " & "'" & rd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If rd("tb2_DIV") = 20 Then
                        usql += ",J301002 =  " & "'" & rd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If rd("tb2_DIV") = 21 Then
                        usql += ",J301003 =  " & "'" & rd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If rd("tb2_DIV") = 22 Then
                        usql += ",J301004 =  " & "'" & rd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If rd("tb2_DIV") = 23 Then
                        usql += ",J301005 =  " & "'" & rd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If rd("tb2_DIV") = 24 Then
                        usql += ",J301006 =  " & "'" & rd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If rd("tb2_DIV") = 25 Then
                        usql += ",J301007 =  " & "'" & rd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If rd("tb2_DIV") = 26 Then
                        usql += ",J301008 =  " & "'" & rd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If rd("tb2_DIV") = 27 Then
                        usql += ",J301009 =  " & "'" & rd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    ' Records where the unquoted assignments begin. The NULL substitution after
                    ' the last group works only on text after this point, so an empty J0010 stays
                    ' as '' in the quoted part. For example, with DIV 21 and a null J0013, the
                    ' tail holds ",J301303 =  ," and becomes ",J301303 =  NULL,".
                    Dim nullPos As Integer = usql.Length
                    ' J0011 goes to column J3011 plus the slot suffix. The value is appended as
                    ' raw text with no quotes, so it must already read as a valid SQL literal or
                    ' be empty.
                    If rd("tb2_DIV") = 19 Then
                        usql += ",J301101 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 20 Then
                        usql += ",J301102 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 21 Then
                        usql += ",J301103 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 22 Then
                        usql += ",J301104 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 23 Then
                        usql += ",J301105 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 24 Then
                        usql += ",J301106 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 25 Then
                        usql += ",J301107 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 26 Then
                        usql += ",J301108 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 27 Then
                        usql += ",J301109 =  " & rd("tb2_J0011").ToString
                    End If
                    ' Same pattern for J0012, giving J3012xx. The target differs from the previous
                    ' group only in its fourth digit, which follows the source column number.
                    If rd("tb2_DIV") = 19 Then
                        usql += ",J301201 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 20 Then
                        usql += ",J301202 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 21 Then
                        usql += ",J301203 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 22 Then
                        usql += ",J301204 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 23 Then
                        usql += ",J301205 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 24 Then
                        usql += ",J301206 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 25 Then
                        usql += ",J301207 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 26 Then
                        usql += ",J301208 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 27 Then
                        usql += ",J301209 =  " & rd("tb2_J0012").ToString
                    End If
                    ' J0013 to J3013xx for the slot of this row's DIV.
                    If rd("tb2_DIV") = 19 Then
                        usql += ",J301301 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 20 Then
                        usql += ",J301302 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 21 Then
                        usql += ",J301303 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 22 Then
                        usql += ",J301304 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 23 Then
                        usql += ",J301305 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 24 Then
                        usql += ",J301306 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 25 Then
                        usql += ",J301307 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 26 Then
                        usql += ",J301308 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 27 Then
                        usql += ",J301309 =  " & rd("tb2_J0013").ToString
                    End If
                    ' J0014 to J3014xx for the slot of this row's DIV.
                    If rd("tb2_DIV") = 19 Then
                        usql += ",J301401 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 20 Then
                        usql += ",J301402 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 21 Then
                        usql += ",J301403 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 22 Then
                        usql += ",J301404 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 23 Then
                        usql += ",J301405 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 24 Then
                        usql += ",J301406 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 25 Then
                        usql += ",J301407 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 26 Then
                        usql += ",J301408 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 27 Then
                        usql += ",J301409 =  " & rd("tb2_J0014").ToString
                    End If
                    ' J0015 to J3015xx. The next group jumps to J0017, because no J0016 source or
                    ' J3016 target appears anywhere in this method.
                    If rd("tb2_DIV") = 19 Then
                        usql += ",J301501 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 20 Then
                        usql += ",J301502 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 21 Then
                        usql += ",J301503 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 22 Then
                        usql += ",J301504 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 23 Then
                        usql += ",J301505 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 24 Then
                        usql += ",J301506 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 25 Then
                        usql += ",J301507 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 26 Then
                        usql += ",J301508 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 27 Then
                        usql += ",J301509 =  " & rd("tb2_J0015").ToString
                    End If
                    ' J0017 to J3017xx for the slot of this row's DIV.
                    If rd("tb2_DIV") = 19 Then
                        usql += ",J301701 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 20 Then
                        usql += ",J301702 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 21 Then
                        usql += ",J301703 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 22 Then
                        usql += ",J301704 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 23 Then
                        usql += ",J301705 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 24 Then
                        usql += ",J301706 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 25 Then
                        usql += ",J301707 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 26 Then
                        usql += ",J301708 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 27 Then
                        usql += ",J301709 =  " & rd("tb2_J0017").ToString
                    End If
                    ' J0018 to J3018xx for the slot of this row's DIV.
                    If rd("tb2_DIV") = 19 Then
                        usql += ",J301801 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 20 Then
                        usql += ",J301802 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 21 Then
                        usql += ",J301803 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 22 Then
                        usql += ",J301804 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 23 Then
                        usql += ",J301805 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 24 Then
                        usql += ",J301806 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 25 Then
                        usql += ",J301807 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 26 Then
                        usql += ",J301808 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 27 Then
                        usql += ",J301809 =  " & rd("tb2_J0018").ToString
                    End If
                    ' J0019 to J3019xx is the last group. Before the replacement after it, a comma
                    ' is appended to the tail so that an empty value in this final assignment also
                    ' matches the "=  ," pattern, and TrimEnd then strips that comma again. The
                    ' pattern depends on the exact two spaces after "=" used in every assignment
                    ' above.
                    If rd("tb2_DIV") = 19 Then
                        usql += ",J301901 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 20 Then
                        usql += ",J301902 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 21 Then
                        usql += ",J301903 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 22 Then
                        usql += ",J301904 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 23 Then
                        usql += ",J301905 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 24 Then
                        usql += ",J301906 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 25 Then
                        usql += ",J301907 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 26 Then
                        usql += ",J301908 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 27 Then
                        usql += ",J301909 =  " & rd("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    usql = usql.Substring(0, nullPos) & (usql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause targets the JISYFINP3 row this joined row came from, using
                    ' its NENDO, TCD and HCD. NENDO is quoted with doubled quotes, while TCD and
                    ' HCD are concatenated as bare values from the reader.
                    usql += " where NENDO = '" & rd("tb1_NENDO").ToString.Replace("'", "''") & "'" & _
                            " and TCD = " & rd("tb1_TCD") & _
                            " and HCD = " & rd("tb1_HCD") & ";"

                    ' Each UPDATE runs right away, while the reader still sits on the current row.
                    ' Later rows with the same key update the same JISYFINP3 row in other slots.
                    ' If two joined rows share both key and DIV, the one read later overwrites the
                    ' earlier values.
                    db.ExecuteSql(usql, -1)
                End While
            End If

            ' Reached only after the loop has finished or been skipped, with every UPDATE issued
            ' so far having returned without throwing.
            bRtn = True
        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException, so the failing query or update can still be traced. Updates already
            ' executed before the failure are not reversed here.
            Throw New Exception("J07024FS7 " & ex.Message, ex)
        Finally
            ' Runs on both the success path and the failure path. The Nothing check covers the
            ' case where ExecuteSql2 threw before assigning a reader.
            If rd IsNot Nothing Then rd.Dispose()
        End Try
        ' Only reached when no exception escaped, so the value returned here is always True.
        Return bRtn
    End Function

End Class

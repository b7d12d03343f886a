' Copies values from JISY08KF721 into the slot columns of matching JISYFINP3 records. The single
' function first reads joined rows for one KBN value, the year in gﾈﾝﾄﾞ and the code in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, limited to DIV 19 through 27. It then walks the reader and issues one UPDATE per
' row through db. DIV picks the two-digit slot (DIV minus 18, so 19 becomes 01 and 27 becomes 09),
' and each source column J001g goes to the target J301g plus that slot, for g in 0 to 5 and 7 to
' 9. Empty numeric values become SQL NULL before each statement runs, and any failure is rethrown
' with the function's name as a prefix.
Option Explicit On

Imports System.Web
Imports System.Data.SqlClient
Imports System.Data.Odbc


Partial Public Class ClsPrtput

    ''' <summary>
    ''' Takes the KBN value to match in tb2, with its single quotes doubled before it goes into the
    ''' query text. Callers only ever receive True, whether or not any rows matched; a failure
    ''' reaches them as an exception instead of a False result.
    ''' </summary>
    Public Function J070221FS7(ByVal g区分 As String) As Boolean
        ' Declared outside the Try so the Finally block can dispose the reader on every exit path.
        ' It stays Nothing if ExecuteSql2 throws, and the Finally check allows for that.
        Dim ODR As OdbcDataReader = Nothing
        ' Starts as False and is set to True only after the loop finishes without an exception.
        Dim rtn As Boolean = False

        ' sql holds the single SELECT, built once; sql2 is rebuilt from scratch for every row the
        ' reader returns.
        Dim sql As String
        Dim sql2 As String
        ' Every column gets a tb1_ or tb2_ alias so the reader can fetch values by name without
        ' ambiguity, since both tables carry NENDO, TCD and HCD.
        sql = "select "
        ' The three tb1 key columns are read back later to build the WHERE clause of each UPDATE.
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        ' Target columns follow the pattern J301, then a group digit, then a two-digit slot;
        ' groups 0 to 5 and 7 to 9 with slots 01 to 15 are selected here.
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
        ' DIV decides which slot a tb2 row fills, and J0010 through J0019 (there is no J0016) are
        ' the values copied; each source feeds the tb1 group with the same last digit.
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
        ' The inner join keeps only tb1 records that have a tb2 partner with the same NENDO, TCD
        ' and HCD, so every UPDATE targets a key that was just read.
        sql += " from JISYFINP3 as tb1"
        ' One tb1 record can join to several tb2 rows with different DIV values; each pair yields
        ' its own UPDATE against the same record, each filling a different slot.
        sql += " inner join JISY08KF721 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range 19 to 27 is the range the mapping below handles. A row outside it would
        ' produce an UPDATE that only reassigns NENDO.
        sql += " where tb2.DIV between 19 and 27 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' NENDO is compared as quoted text while TCD is inserted bare, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must
        ' render as a number. Ordering by DIV makes the updates run slot by slot, starting with
        ' 01.
        sql += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"


        ' Everything from the query to the last UPDATE shares one Catch, so an error at any step
        ' surfaces the same way.
        Try
            ' The reader stays open for the whole loop while each UPDATE is sent through
            ' db.ExecuteSql.
            ODR = db.ExecuteSql2(sql, -1)
            ' With no matching rows, nothing is updated and the method still reports True.
            If ODR.HasRows = True Then
                Do While ODR.Read
                    ' The statement first sets NENDO to its own current value. Because of that,
                    ' every later assignment can begin with a comma no matter which DIV branch
                    ' runs, and the SET list is never empty.
                    sql2 = "UPDATE JISYFINP3 SET "

                    ' The year comes from the joined row and is wrapped in quotes; the query
                    ' filter makes it match gﾈﾝﾄﾞ.
                    sql2 += " NENDO =  " & "'" + ODR("tb1_NENDO") + "'"

                    ' Group 0 is the only quoted target, with single quotes doubled, so an empty
                    ' J0010 is written as '' and not NULL. For example, DIV 21 gives slot 21 - 18
                    ' = 03 and sends J0010 to J301003.
                    If ODR("tb2_DIV") = 19 Then
                        sql2 += ",J301001 =  " & "'" + ODR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If ODR("tb2_DIV") = 20 Then
                        sql2 += ",J301002 =  " & "'" + ODR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If ODR("tb2_DIV") = 21 Then
                        sql2 += ",J301003 =  " & "'" + ODR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If ODR("tb2_DIV") = 22 Then
                        sql2 += ",J301004 =  " & "'" + ODR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If ODR("tb2_DIV") = 23 Then
                        sql2 += ",J301005 =  " & "'" + ODR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If ODR("tb2_DIV") = 24 Then
                        sql2 += ",J301006 =  " & "'" + ODR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If ODR("tb2_DIV") = 25 Then
                        sql2 += ",J301007 =  " & "'" + ODR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If ODR("tb2_DIV") = 26 Then
                        sql2 += ",J301008 =  " & "'" + ODR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If ODR("tb2_DIV") = 27 Then
                        sql2 += ",J301009 =  " & "'" + ODR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' Marks where the unquoted assignments begin, so the NULL substitution further
                    ' down touches only them and leaves the quoted group 0 value alone. For DIV 19
                    ' with J0011 empty and J0012 equal to 5, the tail ",J301101 =  ,J301201 =  5"
                    ' gets a comma appended and becomes ",J301101 =  NULL,J301201 =  5,". Trimming
                    ' the last comma leaves a well-formed list.
                    Dim nullPos As Integer = sql2.Length
                    ' Groups 1 to 5 and 7 to 9 are inserted without quotes, so their source values
                    ' must render as numeric literals. The same DIV-to-slot rule applies; for
                    ' example, DIV 27 writes J0011 into J301109.
                    If ODR("tb2_DIV") = 19 Then
                        sql2 += ",J301101 =  " & ODR("tb2_J0011").ToString
                    End If
                    If ODR("tb2_DIV") = 20 Then
                        sql2 += ",J301102 =  " & ODR("tb2_J0011").ToString
                    End If
                    If ODR("tb2_DIV") = 21 Then
                        sql2 += ",J301103 =  " & ODR("tb2_J0011").ToString
                    End If
                    If ODR("tb2_DIV") = 22 Then
                        sql2 += ",J301104 =  " & ODR("tb2_J0011").ToString
                    End If
                    If ODR("tb2_DIV") = 23 Then
                        sql2 += ",J301105 =  " & ODR("tb2_J0011").ToString
                    End If
                    If ODR("tb2_DIV") = 24 Then
                        sql2 += ",J301106 =  " & ODR("tb2_J0011").ToString
                    End If
                    If ODR("tb2_DIV") = 25 Then
                        sql2 += ",J301107 =  " & ODR("tb2_J0011").ToString
                    End If
                    If ODR("tb2_DIV") = 26 Then
                        sql2 += ",J301108 =  " & ODR("tb2_J0011").ToString
                    End If
                    If ODR("tb2_DIV") = 27 Then
                        sql2 += ",J301109 =  " & ODR("tb2_J0011").ToString
                    End If

                    ' Each group block checks DIV on its own, so for any DIV from 19 to 27 exactly
                    ' one branch per block adds an assignment, nine in total after NENDO.
                    If ODR("tb2_DIV") = 19 Then
                        sql2 += ",J301201 =  " & ODR("tb2_J0012").ToString
                    End If
                    If ODR("tb2_DIV") = 20 Then
                        sql2 += ",J301202 =  " & ODR("tb2_J0012").ToString
                    End If
                    If ODR("tb2_DIV") = 21 Then
                        sql2 += ",J301203 =  " & ODR("tb2_J0012").ToString
                    End If
                    If ODR("tb2_DIV") = 22 Then
                        sql2 += ",J301204 =  " & ODR("tb2_J0012").ToString
                    End If
                    If ODR("tb2_DIV") = 23 Then
                        sql2 += ",J301205 =  " & ODR("tb2_J0012").ToString
                    End If
                    If ODR("tb2_DIV") = 24 Then
                        sql2 += ",J301206 =  " & ODR("tb2_J0012").ToString
                    End If
                    If ODR("tb2_DIV") = 25 Then
                        sql2 += ",J301207 =  " & ODR("tb2_J0012").ToString
                    End If
                    If ODR("tb2_DIV") = 26 Then
                        sql2 += ",J301208 =  " & ODR("tb2_J0012").ToString
                    End If
                    If ODR("tb2_DIV") = 27 Then
                        sql2 += ",J301209 =  " & ODR("tb2_J0012").ToString
                    End If

                    ' Group 3 takes J0013 into the slot chosen by DIV; for example, DIV 24 writes
                    ' J301306.
                    If ODR("tb2_DIV") = 19 Then
                        sql2 += ",J301301 =  " & ODR("tb2_J0013").ToString
                    End If
                    If ODR("tb2_DIV") = 20 Then
                        sql2 += ",J301302 =  " & ODR("tb2_J0013").ToString
                    End If
                    If ODR("tb2_DIV") = 21 Then
                        sql2 += ",J301303 =  " & ODR("tb2_J0013").ToString
                    End If
                    If ODR("tb2_DIV") = 22 Then
                        sql2 += ",J301304 =  " & ODR("tb2_J0013").ToString
                    End If
                    If ODR("tb2_DIV") = 23 Then
                        sql2 += ",J301305 =  " & ODR("tb2_J0013").ToString
                    End If
                    If ODR("tb2_DIV") = 24 Then
                        sql2 += ",J301306 =  " & ODR("tb2_J0013").ToString
                    End If
                    If ODR("tb2_DIV") = 25 Then
                        sql2 += ",J301307 =  " & ODR("tb2_J0013").ToString
                    End If
                    If ODR("tb2_DIV") = 26 Then
                        sql2 += ",J301308 =  " & ODR("tb2_J0013").ToString
                    End If
                    If ODR("tb2_DIV") = 27 Then
                        sql2 += ",J301309 =  " & ODR("tb2_J0013").ToString
                    End If

                    ' Group 4 follows the same pattern with J0014; for example, DIV 20 gives slot
                    ' 02 and column J301402.
                    If ODR("tb2_DIV") = 19 Then
                        sql2 += ",J301401 =  " & ODR("tb2_J0014").ToString
                    End If
                    If ODR("tb2_DIV") = 20 Then
                        sql2 += ",J301402 =  " & ODR("tb2_J0014").ToString
                    End If
                    If ODR("tb2_DIV") = 21 Then
                        sql2 += ",J301403 =  " & ODR("tb2_J0014").ToString
                    End If
                    If ODR("tb2_DIV") = 22 Then
                        sql2 += ",J301404 =  " & ODR("tb2_J0014").ToString
                    End If
                    If ODR("tb2_DIV") = 23 Then
                        sql2 += ",J301405 =  " & ODR("tb2_J0014").ToString
                    End If
                    If ODR("tb2_DIV") = 24 Then
                        sql2 += ",J301406 =  " & ODR("tb2_J0014").ToString
                    End If
                    If ODR("tb2_DIV") = 25 Then
                        sql2 += ",J301407 =  " & ODR("tb2_J0014").ToString
                    End If
                    If ODR("tb2_DIV") = 26 Then
                        sql2 += ",J301408 =  " & ODR("tb2_J0014").ToString
                    End If
                    If ODR("tb2_DIV") = 27 Then
                        sql2 += ",J301409 =  " & ODR("tb2_J0014").ToString
                    End If

                    ' Group 5 is filled from J0015 and is the last group before the gap in the
                    ' numbering.
                    If ODR("tb2_DIV") = 19 Then
                        sql2 += ",J301501 =  " & ODR("tb2_J0015").ToString
                    End If
                    If ODR("tb2_DIV") = 20 Then
                        sql2 += ",J301502 =  " & ODR("tb2_J0015").ToString
                    End If
                    If ODR("tb2_DIV") = 21 Then
                        sql2 += ",J301503 =  " & ODR("tb2_J0015").ToString
                    End If
                    If ODR("tb2_DIV") = 22 Then
                        sql2 += ",J301504 =  " & ODR("tb2_J0015").ToString
                    End If
                    If ODR("tb2_DIV") = 23 Then
                        sql2 += ",J301505 =  " & ODR("tb2_J0015").ToString
                    End If
                    If ODR("tb2_DIV") = 24 Then
                        sql2 += ",J301506 =  " & ODR("tb2_J0015").ToString
                    End If
                    If ODR("tb2_DIV") = 25 Then
                        sql2 += ",J301507 =  " & ODR("tb2_J0015").ToString
                    End If
                    If ODR("tb2_DIV") = 26 Then
                        sql2 += ",J301508 =  " & ODR("tb2_J0015").ToString
                    End If
                    If ODR("tb2_DIV") = 27 Then
                        sql2 += ",J301509 =  " & ODR("tb2_J0015").ToString
                    End If

                    ' There is no group 6 here; after J0015 the mapping jumps to J0017, which
                    ' feeds group 7 with the same slot rule.
                    If ODR("tb2_DIV") = 19 Then
                        sql2 += ",J301701 =  " & ODR("tb2_J0017").ToString
                    End If
                    If ODR("tb2_DIV") = 20 Then
                        sql2 += ",J301702 =  " & ODR("tb2_J0017").ToString
                    End If
                    If ODR("tb2_DIV") = 21 Then
                        sql2 += ",J301703 =  " & ODR("tb2_J0017").ToString
                    End If
                    If ODR("tb2_DIV") = 22 Then
                        sql2 += ",J301704 =  " & ODR("tb2_J0017").ToString
                    End If
                    If ODR("tb2_DIV") = 23 Then
                        sql2 += ",J301705 =  " & ODR("tb2_J0017").ToString
                    End If
                    If ODR("tb2_DIV") = 24 Then
                        sql2 += ",J301706 =  " & ODR("tb2_J0017").ToString
                    End If
                    If ODR("tb2_DIV") = 25 Then
                        sql2 += ",J301707 =  " & ODR("tb2_J0017").ToString
                    End If
                    If ODR("tb2_DIV") = 26 Then
                        sql2 += ",J301708 =  " & ODR("tb2_J0017").ToString
                    End If
                    If ODR("tb2_DIV") = 27 Then
                        sql2 += ",J301709 =  " & ODR("tb2_J0017").ToString
                    End If

                    ' Group 8 takes J0018; for example, DIV 26 gives slot 08 and column J301808.
                    If ODR("tb2_DIV") = 19 Then
                        sql2 += ",J301801 =  " & ODR("tb2_J0018").ToString
                    End If
                    If ODR("tb2_DIV") = 20 Then
                        sql2 += ",J301802 =  " & ODR("tb2_J0018").ToString
                    End If
                    If ODR("tb2_DIV") = 21 Then
                        sql2 += ",J301803 =  " & ODR("tb2_J0018").ToString
                    End If
                    If ODR("tb2_DIV") = 22 Then
                        sql2 += ",J301804 =  " & ODR("tb2_J0018").ToString
                    End If
                    If ODR("tb2_DIV") = 23 Then
                        sql2 += ",J301805 =  " & ODR("tb2_J0018").ToString
                    End If
                    If ODR("tb2_DIV") = 24 Then
                        sql2 += ",J301806 =  " & ODR("tb2_J0018").ToString
                    End If
                    If ODR("tb2_DIV") = 25 Then
                        sql2 += ",J301807 =  " & ODR("tb2_J0018").ToString
                    End If
                    If ODR("tb2_DIV") = 26 Then
                        sql2 += ",J301808 =  " & ODR("tb2_J0018").ToString
                    End If
                    If ODR("tb2_DIV") = 27 Then
                        sql2 += ",J301809 =  " & ODR("tb2_J0018").ToString
                    End If

                    ' This block adds the last assignment before the WHERE clause. The comma
                    ' appended for the NULL substitution therefore has to be trimmed again, or the
                    ' statement would end its SET list with a comma.
                    If ODR("tb2_DIV") = 19 Then
                        sql2 += ",J301901 =  " & ODR("tb2_J0019").ToString
                    End If
                    If ODR("tb2_DIV") = 20 Then
                        sql2 += ",J301902 =  " & ODR("tb2_J0019").ToString
                    End If
                    If ODR("tb2_DIV") = 21 Then
                        sql2 += ",J301903 =  " & ODR("tb2_J0019").ToString
                    End If
                    If ODR("tb2_DIV") = 22 Then
                        sql2 += ",J301904 =  " & ODR("tb2_J0019").ToString
                    End If
                    If ODR("tb2_DIV") = 23 Then
                        sql2 += ",J301905 =  " & ODR("tb2_J0019").ToString
                    End If
                    If ODR("tb2_DIV") = 24 Then
                        sql2 += ",J301906 =  " & ODR("tb2_J0019").ToString
                    End If
                    If ODR("tb2_DIV") = 25 Then
                        sql2 += ",J301907 =  " & ODR("tb2_J0019").ToString
                    End If
                    If ODR("tb2_DIV") = 26 Then
                        sql2 += ",J301908 =  " & ODR("tb2_J0019").ToString
                    End If
                    If ODR("tb2_DIV") = 27 Then
                        sql2 += ",J301909 =  " & ODR("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sql2 = sql2.Substring(0, nullPos) & (sql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the tb1 keys from the same joined row, so the update
                    ' lands on the record that was read. TCD and HCD are placed unquoted and must
                    ' render as numbers.
                    sql2 += " where NENDO = '" & ODR("tb1_NENDO") & "'" & " and TCD = " & ODR("tb1_TCD") & " and HCD = " & ODR("tb1_HCD") & ";"
                    ' Each row's statement runs on its own. A failure here stops the loop, so
                    ' later rows are not processed, and the Catch rethrows.
                    db.ExecuteSql(sql2, -1)
                Loop
            End If
            ' Reached only after every row has been read and its UPDATE executed without an
            ' exception.
            rtn = True
            ' Leaves the Try for the label below; the Finally block still runs first and disposes
            ' the reader.
            GoTo TheEnd
        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original exception as
            ' InnerException, so callers can tell which step failed and why.
            Throw New Exception("J070221FS7 " & ex.Message, ex)
        Finally
            ' Runs on success, on error and on the GoTo exit, so the reader is released on every
            ' path out of the Try.
            If ODR IsNot Nothing Then
                ODR.Dispose()
            End If
        End Try

' Target of the GoTo; the only code after it is the return of rtn.
TheEnd:

        ' Only reached after rtn has been set to True, because the Catch always throws instead of
        ' falling through.
        Return rtn
    End Function

End Class

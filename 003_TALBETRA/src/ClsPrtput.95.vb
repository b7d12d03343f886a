' Builds one select that joins two tables, then turns each result row into its own UPDATE
' statement, built as text. The row's DIV value picks which columns that statement targets.
' Control runs from the select, through building each statement (a quoted text part, then numeric
' parts whose empty values become NULL), to passing it to db.ExecuteSql, and ends by disposing the
' reader in every outcome. The filters gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the member db come from
' outside this method, so they must be set before the call.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Copies the J0010 to J0019 values (J0016 excepted) of each JISY08F31A row with DIV 19 to 27
    ''' into JISYFINP3. Rows are limited to NENDO gﾈﾝﾄﾞ and TCD gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Returns True when
    ''' every update ran, including when no rows match. Any failure is rethrown, not returned as
    ''' False.
    ''' </summary>
    Public Function J07035FS7() As Boolean
        ' Starting as Nothing lets the Finally block tell whether a reader was ever obtained.
        ' Without that test, Dispose would run on Nothing when the select itself fails.
        Dim dr As OdbcDataReader = Nothing
        ' The False start value never reaches the caller. The success path sets True before
        ' leaving the Try, and every failure path leaves by the rethrow in the Catch, so the
        ' method either returns True or throws.
        Dim blnRtn As Boolean = False
        ' The select is built by repeated concatenation, one column per statement. Adding or
        ' removing a selected column needs a matching change to the alias names read through dr
        ' further down.
        Dim strSQL As String

        ' The tb1 columns ending 10 to 15 are read here but never written below. Only the nine
        ' columns matching DIV 19 to 27 in each group are updated.
        strSQL = "select "
        ' Both tables carry NENDO, TCD and HCD, so each column gets a tb1_ or tb2_ alias. Reading
        ' dr by these aliases picks the intended side without depending on how the driver names
        ' duplicate columns.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        ' The tb1 columns follow the pattern J301, then a group digit, then a two-digit position
        ' 01 to 15. The J3010xx group is the one that receives J0010 text.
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
        ' The J3011xx group receives J0011, at positions 01 to 09 only.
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
        ' The J3012xx group receives J0012.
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
        ' The J3013xx group receives J0013.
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
        ' The J3014xx group receives J0014.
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
        ' The J3015xx group receives J0015. The next group read is J3017xx, which matches the
        ' absent J0016 source.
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
        ' The J3017xx group receives J0017.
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
        ' The J3018xx group receives J0018.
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
        ' The J3019xx group receives J0019.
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
        ' DIV is read back for each row to choose the target position. The where clause keeps it
        ' between 19 and 27, so it is never null in the result set.
        strSQL += ",tb2.DIV as tb2_DIV"
        ' Of the nine tb2 values, only J0010 is later wrapped in quotes. The others are appended
        ' through ToString, which uses the current culture. The resulting UPDATE is therefore
        ' valid SQL only where that culture writes numbers with a period decimal separator and no
        ' grouping marks.
        strSQL += ",tb2.J0010 as tb2_J0010"
        strSQL += ",tb2.J0011 as tb2_J0011"
        strSQL += ",tb2.J0012 as tb2_J0012"
        strSQL += ",tb2.J0013 as tb2_J0013"
        strSQL += ",tb2.J0014 as tb2_J0014"
        strSQL += ",tb2.J0015 as tb2_J0015"
        strSQL += ",tb2.J0017 as tb2_J0017"
        strSQL += ",tb2.J0018 as tb2_J0018"
        strSQL += ",tb2.J0019 as tb2_J0019"
        ' JISYFINP3 is both the table read here as tb1 and the table every later UPDATE writes to.
        strSQL += " from JISYFINP3 as tb1"
        ' The join key NENDO, TCD, HCD is also the WHERE key of each UPDATE. So every joined row
        ' writes back to the tb1 record it came from.
        strSQL += " inner join JISY08F31A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' This range must match the nine branches below. A DIV outside it would build an UPDATE
        ' that only sets NENDO to itself.
        strSQL += " where tb2.DIV between 19 and 27"
        ' NENDO is quoted with single quotes doubled. TCD is inserted unquoted, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' must format as a plain number. Ordering by DIV makes rows for one record apply in
        ' ascending DIV order.
        strSQL += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' One Try covers the select, the whole read loop and every UPDATE. A failure at any stage
        ' lands in the same Catch and ends the method, leaving the remaining rows unprocessed.
        Try
            ' The result is used directly as an OdbcDataReader and HasRows is called on it at
            ' once. A Nothing result here would raise inside the Try and be rethrown with the
            ' method-name prefix.
            dr = db.ExecuteSql2(strSQL, -1)

            ' With no matching rows nothing is updated, and the method still returns True.
            If dr.HasRows = True Then

                ' Each row issues its own UPDATE. A record with all nine DIV rows receives nine
                ' separate statements, each touching a different column set.
                While dr.Read = True

                    ' NENDO is set to its own value so the SET list always has a first item. Every
                    ' DIV-specific assignment below can then start with a comma.
                    Dim upd As String = "UPDATE JISYFINP3 SET "
                    ' The written value is the row's own NENDO, escaped the same way as in the
                    ' select. The statement therefore leaves NENDO unchanged, even for a value
                    ' that contains a single quote, such as one stored as it's.
                    upd += " NENDO =  " & "'" + Replace(dr("tb1_NENDO").ToString, "'", "''") + "'"

                    ' Target column is "J301", then the last digit of the source field, then DIV −
                    ' 18 as two digits. Example: DIV 23 with J0014 writes J301405. DIV 19 with
                    ' J0010 writes J301001.
                    If dr("tb2_DIV") = 19 Then
                        ' J0010 is the only value written as a quoted string literal, with single
                        ' quotes doubled.
                        upd += ",J301001 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' Every branch is a separate If, not ElseIf, so all nine DIV tests run for
                    ' each row. The DIV values tested are distinct, so at most one branch in each
                    ' group of nine appends text.
                    If dr("tb2_DIV") = 20 Then
                        upd += ",J301002 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 21 Then
                        upd += ",J301003 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 22 Then
                        upd += ",J301004 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' DIV 23 is the middle case: it writes position 05 of each group, for example
                    ' J301005, J301105 and so on up to J301905.
                    If dr("tb2_DIV") = 23 Then
                        upd += ",J301005 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 24 Then
                        upd += ",J301006 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 25 Then
                        upd += ",J301007 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 26 Then
                        upd += ",J301008 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 27 Then
                        ' DIV 27 reaches position 09, the highest position written. Positions 10
                        ' to 15 of every group are never assigned by this method.
                        upd += ",J301009 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' nullPos marks where the numeric assignments begin. The later NULL
                    ' substitution scans only the text after it. Without this limit, a J0010 value
                    ' whose text contains an equals sign, two spaces and a comma would be
                    ' rewritten inside its own quotes.
                    Dim nullPos As Integer = upd.Length
                    ' From here on, values are inserted unquoted, so J0011 to J0019 must format as
                    ' numbers. A null value formats as an empty string, which leaves "J301101 = ,"
                    ' in the statement, so such an assignment is written as NULL below.
                    If dr("tb2_DIV") = 19 Then
                        ' Example with DIV 19: a J0011 of 5 appends ",J301101 =  5". A null J0011
                        ' appends ",J301101 =  ", which ends in the equals sign and two spaces.
                        ' The later substitution turns that into ",J301101 =  NULL".
                        upd += ",J301101 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        upd += ",J301102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        upd += ",J301103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        upd += ",J301104 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        upd += ",J301105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        upd += ",J301106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        upd += ",J301107 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        upd += ",J301108 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        upd += ",J301109 =  " & dr("tb2_J0011").ToString
                    End If
                    ' Same position rule as the J0011 group, applied to J0012 and the J3012xx
                    ' columns.
                    If dr("tb2_DIV") = 19 Then
                        upd += ",J301201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        upd += ",J301202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        upd += ",J301203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        upd += ",J301204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        upd += ",J301205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        upd += ",J301206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        upd += ",J301207 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        upd += ",J301208 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        upd += ",J301209 =  " & dr("tb2_J0012").ToString
                    End If
                    ' The J0013 group follows. The SET list for a row grows by one item per group,
                    ' always in the same group order.
                    If dr("tb2_DIV") = 19 Then
                        upd += ",J301301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        upd += ",J301302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        upd += ",J301303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        upd += ",J301304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        upd += ",J301305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        upd += ",J301306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        upd += ",J301307 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        upd += ",J301308 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        upd += ",J301309 =  " & dr("tb2_J0013").ToString
                    End If
                    ' J0014 into J3014xx. A value formatted as 0 stays 0. Only an empty formatting
                    ' result is turned into NULL.
                    If dr("tb2_DIV") = 19 Then
                        upd += ",J301401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        upd += ",J301402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        upd += ",J301403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        upd += ",J301404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        upd += ",J301405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        upd += ",J301406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        upd += ",J301407 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        upd += ",J301408 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        upd += ",J301409 =  " & dr("tb2_J0014").ToString
                    End If
                    ' J0015 into J3015xx. This is the last group before the jump from 5 to 7 in
                    ' the group digit.
                    If dr("tb2_DIV") = 19 Then
                        upd += ",J301501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        upd += ",J301502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        upd += ",J301503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        upd += ",J301504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        upd += ",J301505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        upd += ",J301506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        upd += ",J301507 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        upd += ",J301508 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        upd += ",J301509 =  " & dr("tb2_J0015").ToString
                    End If
                    ' There is no J0016 source and no J3016xx target. The groups jump from 5 to 7.
                    If dr("tb2_DIV") = 19 Then
                        ' J0017 into J3017xx, resuming the pattern after the jump.
                        upd += ",J301701 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        upd += ",J301702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        upd += ",J301703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        upd += ",J301704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        upd += ",J301705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        upd += ",J301706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        upd += ",J301707 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        upd += ",J301708 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        upd += ",J301709 =  " & dr("tb2_J0017").ToString
                    End If
                    ' J0018 into J3018xx.
                    If dr("tb2_DIV") = 19 Then
                        upd += ",J301801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        upd += ",J301802 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        upd += ",J301803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        upd += ",J301804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        upd += ",J301805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        upd += ",J301806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        upd += ",J301807 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        upd += ",J301808 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        upd += ",J301809 =  " & dr("tb2_J0018").ToString
                    End If
                    ' J0019 into J3019xx. This is the final group appended before the NULL
                    ' substitution and the where clause.
                    If dr("tb2_DIV") = 19 Then
                        upd += ",J301901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        upd += ",J301902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        upd += ",J301903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        upd += ",J301904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        upd += ",J301905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        upd += ",J301906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        upd += ",J301907 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        upd += ",J301908 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        ' After the last group, a row with DIV 19 holds ten SET items: NENDO,
                        ' J301001, then J301101 through J301901 across the remaining eight groups.
                        ' The key clause appended next reuses that row's tb1 NENDO, TCD and HCD,
                        ' so the statement targets the joined record.
                        upd += ",J301909 =  " & dr("tb2_J0019").ToString
                    End If

                    ' A numeric assignment left with no value is written as NULL.
                    upd = upd.Substring(0, nullPos) & System.Text.RegularExpressions.Regex.Replace(upd.Substring(nullPos), "=  (?=,|$)", "=  NULL")
                    ' The key values come from the tb1 side of the same row. TCD and HCD are
                    ' unquoted and must format as numbers.
                    upd += " where NENDO = " & "'" & Replace(dr("tb1_NENDO").ToString, "'", "''") & "'" _
                      & " and TCD = " & dr("tb1_TCD") _
                      & " and HCD = " & dr("tb1_HCD") _
                      & ";"

                    ' Updates run while the reader is still open on the select result. Nothing in
                    ' this method rolls back rows already updated if a later statement fails.
                    db.ExecuteSql(upd, -1)

                End While

            End If

            ' Reached only after every row has been read and updated without an exception.
            blnRtn = True
            ' Leaving the Try here still runs the Finally block first. The reader is therefore
            ' disposed before True is returned.
            Exit Try

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception for the stack trace.
            Throw New Exception("J07035FS7 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. It stays Nothing if ExecuteSql2
            ' threw before returning.
            If dr IsNot Nothing Then
                ' Disposing an OdbcDataReader closes it. Doing this in Finally releases the reader
                ' even when an UPDATE throws partway through the loop.
                dr.Dispose()
            End If
        End Try

        ' This Return is reached only on the success path, after blnRtn has been set to True.
        Return blnRtn

    End Function

End Class

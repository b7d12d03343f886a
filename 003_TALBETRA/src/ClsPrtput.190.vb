' Fills work-table slots in JISYFINP4 from figures in JISY08KF731 for one year, one TCD and one
' KBN value, as part of the print output. One SELECT joins the two tables on NENDO, TCD and HCD
' and keeps only tb2 rows whose DIV lies from 28 to 36, in DIV order. For each joined row, an
' UPDATE is built and run against the same tb1 row. The row's DIV picks one slot out of 01 to 09
' in each of nine J401xx column groups, and tb2's J0010 to J0019 (no J0016) are copied into the
' matching group. The method returns True after the loop ends, and any failure is rethrown as an
' exception with the method name added to its message.
Option Explicit On
Option Strict Off

Imports System.Data.Odbc

Partial Public Class ClsPrtput
    '------------------------------------------------------------------------------------------------
    ' 機能      : 印刷出力処理(資金管理　基準額計算ワーク作成)
    '------------------------------------------------------------------------------------------------
    Function J070311FS8(ByVal g区分 As String) As Boolean

        ' The result starts False and becomes True only after every joined row has been updated.
        ' Because the Catch block rethrows, a caller gets either True or an exception, never a
        ' False return.
        J070311FS8 = False
        ' Declared outside the Try so that the Finally block can dispose the reader. It stays
        ' Nothing if the query call itself throws, which the Finally check allows for.
        Dim myReader As OdbcDataReader = Nothing
        Dim SqlString As String = Nothing
        Dim sSetSqlString As String = Nothing

        ' The SELECT is built by plain concatenation. Every column gets a tb1_ or tb2_ alias, so
        ' the reader can tell same-named columns of the two tables apart, such as NENDO.
        SqlString = "select "

        '【内訳書基礎資料】
        SqlString = SqlString & " tb1.NENDO as tb1_NENDO"
        SqlString = SqlString & ",tb1.TCD as tb1_TCD"
        SqlString = SqlString & ",tb1.HCD as tb1_HCD"
        ' The J401 columns come in nine groups (J4010, J4011 to J4015, J4017 to J4019), each with
        ' suffixes 01 to 15. The update below only writes suffixes 01 to 09, one per DIV from 28
        ' to 36.
        SqlString = SqlString & ",tb1.J401001 as tb1_J401001"
        SqlString = SqlString & ",tb1.J401002 as tb1_J401002"
        SqlString = SqlString & ",tb1.J401003 as tb1_J401003"
        SqlString = SqlString & ",tb1.J401004 as tb1_J401004"
        SqlString = SqlString & ",tb1.J401005 as tb1_J401005"
        SqlString = SqlString & ",tb1.J401006 as tb1_J401006"
        SqlString = SqlString & ",tb1.J401007 as tb1_J401007"
        SqlString = SqlString & ",tb1.J401008 as tb1_J401008"
        SqlString = SqlString & ",tb1.J401009 as tb1_J401009"
        SqlString = SqlString & ",tb1.J401010 as tb1_J401010"
        SqlString = SqlString & ",tb1.J401011 as tb1_J401011"
        SqlString = SqlString & ",tb1.J401012 as tb1_J401012"
        SqlString = SqlString & ",tb1.J401013 as tb1_J401013"
        SqlString = SqlString & ",tb1.J401014 as tb1_J401014"
        SqlString = SqlString & ",tb1.J401015 as tb1_J401015"
        SqlString = SqlString & ",tb1.J401101 as tb1_J401101"
        SqlString = SqlString & ",tb1.J401102 as tb1_J401102"
        SqlString = SqlString & ",tb1.J401103 as tb1_J401103"
        SqlString = SqlString & ",tb1.J401104 as tb1_J401104"
        SqlString = SqlString & ",tb1.J401105 as tb1_J401105"
        SqlString = SqlString & ",tb1.J401106 as tb1_J401106"
        SqlString = SqlString & ",tb1.J401107 as tb1_J401107"
        SqlString = SqlString & ",tb1.J401108 as tb1_J401108"
        SqlString = SqlString & ",tb1.J401109 as tb1_J401109"
        SqlString = SqlString & ",tb1.J401110 as tb1_J401110"
        SqlString = SqlString & ",tb1.J401111 as tb1_J401111"
        SqlString = SqlString & ",tb1.J401112 as tb1_J401112"
        SqlString = SqlString & ",tb1.J401113 as tb1_J401113"
        SqlString = SqlString & ",tb1.J401114 as tb1_J401114"
        SqlString = SqlString & ",tb1.J401115 as tb1_J401115"
        SqlString = SqlString & ",tb1.J401201 as tb1_J401201"
        SqlString = SqlString & ",tb1.J401202 as tb1_J401202"
        SqlString = SqlString & ",tb1.J401203 as tb1_J401203"
        SqlString = SqlString & ",tb1.J401204 as tb1_J401204"
        SqlString = SqlString & ",tb1.J401205 as tb1_J401205"
        SqlString = SqlString & ",tb1.J401206 as tb1_J401206"
        SqlString = SqlString & ",tb1.J401207 as tb1_J401207"
        SqlString = SqlString & ",tb1.J401208 as tb1_J401208"
        SqlString = SqlString & ",tb1.J401209 as tb1_J401209"
        SqlString = SqlString & ",tb1.J401210 as tb1_J401210"
        SqlString = SqlString & ",tb1.J401211 as tb1_J401211"
        SqlString = SqlString & ",tb1.J401212 as tb1_J401212"
        SqlString = SqlString & ",tb1.J401213 as tb1_J401213"
        SqlString = SqlString & ",tb1.J401214 as tb1_J401214"
        SqlString = SqlString & ",tb1.J401215 as tb1_J401215"
        SqlString = SqlString & ",tb1.J401301 as tb1_J401301"
        SqlString = SqlString & ",tb1.J401302 as tb1_J401302"
        SqlString = SqlString & ",tb1.J401303 as tb1_J401303"
        SqlString = SqlString & ",tb1.J401304 as tb1_J401304"
        SqlString = SqlString & ",tb1.J401305 as tb1_J401305"
        SqlString = SqlString & ",tb1.J401306 as tb1_J401306"
        SqlString = SqlString & ",tb1.J401307 as tb1_J401307"
        SqlString = SqlString & ",tb1.J401308 as tb1_J401308"
        SqlString = SqlString & ",tb1.J401309 as tb1_J401309"
        SqlString = SqlString & ",tb1.J401310 as tb1_J401310"
        SqlString = SqlString & ",tb1.J401311 as tb1_J401311"
        SqlString = SqlString & ",tb1.J401312 as tb1_J401312"
        SqlString = SqlString & ",tb1.J401313 as tb1_J401313"
        SqlString = SqlString & ",tb1.J401314 as tb1_J401314"
        SqlString = SqlString & ",tb1.J401315 as tb1_J401315"
        SqlString = SqlString & ",tb1.J401401 as tb1_J401401"
        SqlString = SqlString & ",tb1.J401402 as tb1_J401402"
        SqlString = SqlString & ",tb1.J401403 as tb1_J401403"
        SqlString = SqlString & ",tb1.J401404 as tb1_J401404"
        SqlString = SqlString & ",tb1.J401405 as tb1_J401405"
        SqlString = SqlString & ",tb1.J401406 as tb1_J401406"
        SqlString = SqlString & ",tb1.J401407 as tb1_J401407"
        SqlString = SqlString & ",tb1.J401408 as tb1_J401408"
        SqlString = SqlString & ",tb1.J401409 as tb1_J401409"
        SqlString = SqlString & ",tb1.J401410 as tb1_J401410"
        SqlString = SqlString & ",tb1.J401411 as tb1_J401411"
        SqlString = SqlString & ",tb1.J401412 as tb1_J401412"
        SqlString = SqlString & ",tb1.J401413 as tb1_J401413"
        SqlString = SqlString & ",tb1.J401414 as tb1_J401414"
        SqlString = SqlString & ",tb1.J401415 as tb1_J401415"
        SqlString = SqlString & ",tb1.J401501 as tb1_J401501"
        SqlString = SqlString & ",tb1.J401502 as tb1_J401502"
        SqlString = SqlString & ",tb1.J401503 as tb1_J401503"
        SqlString = SqlString & ",tb1.J401504 as tb1_J401504"
        SqlString = SqlString & ",tb1.J401505 as tb1_J401505"
        SqlString = SqlString & ",tb1.J401506 as tb1_J401506"
        SqlString = SqlString & ",tb1.J401507 as tb1_J401507"
        SqlString = SqlString & ",tb1.J401508 as tb1_J401508"
        SqlString = SqlString & ",tb1.J401509 as tb1_J401509"
        SqlString = SqlString & ",tb1.J401510 as tb1_J401510"
        SqlString = SqlString & ",tb1.J401511 as tb1_J401511"
        SqlString = SqlString & ",tb1.J401512 as tb1_J401512"
        SqlString = SqlString & ",tb1.J401513 as tb1_J401513"
        SqlString = SqlString & ",tb1.J401514 as tb1_J401514"
        SqlString = SqlString & ",tb1.J401515 as tb1_J401515"
        SqlString = SqlString & ",tb1.J401701 as tb1_J401701"
        SqlString = SqlString & ",tb1.J401702 as tb1_J401702"
        SqlString = SqlString & ",tb1.J401703 as tb1_J401703"
        SqlString = SqlString & ",tb1.J401704 as tb1_J401704"
        SqlString = SqlString & ",tb1.J401705 as tb1_J401705"
        SqlString = SqlString & ",tb1.J401706 as tb1_J401706"
        SqlString = SqlString & ",tb1.J401707 as tb1_J401707"
        SqlString = SqlString & ",tb1.J401708 as tb1_J401708"
        SqlString = SqlString & ",tb1.J401709 as tb1_J401709"
        SqlString = SqlString & ",tb1.J401710 as tb1_J401710"
        SqlString = SqlString & ",tb1.J401711 as tb1_J401711"
        SqlString = SqlString & ",tb1.J401712 as tb1_J401712"
        SqlString = SqlString & ",tb1.J401713 as tb1_J401713"
        SqlString = SqlString & ",tb1.J401714 as tb1_J401714"
        SqlString = SqlString & ",tb1.J401715 as tb1_J401715"
        SqlString = SqlString & ",tb1.J401801 as tb1_J401801"
        SqlString = SqlString & ",tb1.J401802 as tb1_J401802"
        SqlString = SqlString & ",tb1.J401803 as tb1_J401803"
        SqlString = SqlString & ",tb1.J401804 as tb1_J401804"
        SqlString = SqlString & ",tb1.J401805 as tb1_J401805"
        SqlString = SqlString & ",tb1.J401806 as tb1_J401806"
        SqlString = SqlString & ",tb1.J401807 as tb1_J401807"
        SqlString = SqlString & ",tb1.J401808 as tb1_J401808"
        SqlString = SqlString & ",tb1.J401809 as tb1_J401809"
        SqlString = SqlString & ",tb1.J401810 as tb1_J401810"
        SqlString = SqlString & ",tb1.J401811 as tb1_J401811"
        SqlString = SqlString & ",tb1.J401812 as tb1_J401812"
        SqlString = SqlString & ",tb1.J401813 as tb1_J401813"
        SqlString = SqlString & ",tb1.J401814 as tb1_J401814"
        SqlString = SqlString & ",tb1.J401815 as tb1_J401815"
        SqlString = SqlString & ",tb1.J401901 as tb1_J401901"
        SqlString = SqlString & ",tb1.J401902 as tb1_J401902"
        SqlString = SqlString & ",tb1.J401903 as tb1_J401903"
        SqlString = SqlString & ",tb1.J401904 as tb1_J401904"
        SqlString = SqlString & ",tb1.J401905 as tb1_J401905"
        SqlString = SqlString & ",tb1.J401906 as tb1_J401906"
        SqlString = SqlString & ",tb1.J401907 as tb1_J401907"
        SqlString = SqlString & ",tb1.J401908 as tb1_J401908"
        SqlString = SqlString & ",tb1.J401909 as tb1_J401909"
        SqlString = SqlString & ",tb1.J401910 as tb1_J401910"
        SqlString = SqlString & ",tb1.J401911 as tb1_J401911"
        SqlString = SqlString & ",tb1.J401912 as tb1_J401912"
        SqlString = SqlString & ",tb1.J401913 as tb1_J401913"
        SqlString = SqlString & ",tb1.J401914 as tb1_J401914"
        SqlString = SqlString & ",tb1.J401915 as tb1_J401915"
        ' From tb2, DIV decides which slot of each J401 group is written. J0010 to J0015 and J0017
        ' to J0019 are the nine source values, one for each J401 group with the same middle
        ' digits.
        SqlString = SqlString & ",tb2.DIV as tb2_DIV"
        SqlString = SqlString & ",tb2.J0010 as tb2_J0010"
        SqlString = SqlString & ",tb2.J0011 as tb2_J0011"
        SqlString = SqlString & ",tb2.J0012 as tb2_J0012"
        SqlString = SqlString & ",tb2.J0013 as tb2_J0013"
        SqlString = SqlString & ",tb2.J0014 as tb2_J0014"
        SqlString = SqlString & ",tb2.J0015 as tb2_J0015"
        SqlString = SqlString & ",tb2.J0017 as tb2_J0017"
        SqlString = SqlString & ",tb2.J0018 as tb2_J0018"
        SqlString = SqlString & ",tb2.J0019 as tb2_J0019"
        ' JISYFINP4 is both read here and updated in the loop. Each UPDATE targets the tb1 row
        ' that the current joined row came from.
        SqlString = SqlString & " from JISYFINP4 as tb1"

        ' Inner join on the full key NENDO, TCD and HCD. A JISYFINP4 row with no matching
        ' JISY08KF731 row is never returned, so its slots are left as they are. One tb1 row can
        ' come back several times, once per matching DIV.
        SqlString = SqlString & " inner join JISY08KF731 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD" & _
                                 " and tb1.HCD =  tb2.HCD"
        ' The DIV range of 28 to 36 matches the nine If branches below. Every returned row
        ' therefore adds exactly one assignment per J401 group. The KBN value from the caller is
        ' embedded as text, with each single quote doubled.
        SqlString = SqlString & " where tb2.DIV between 28 and 36 " & _
                                "and tb2.KBN = '" & g区分.Replace("'", "''") & "'"
        ' The year and TCD filters read gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, not parameters, so both must
        ' hold the wanted values before the call. NENDO is compared as quoted text, while TCD is
        ' appended unquoted and must render as a number. Sorting by DIV makes the updates run in
        ' ascending DIV order.
        SqlString = SqlString & " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "'" & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;" '区分により変更

        Try

            ' The reader stays open for the whole loop. Each UPDATE goes through db.ExecuteSql
            ' while the SELECT's rows are still being read.
            myReader = db.ExecuteSql2(SqlString, -1)
            ' With no joined rows, nothing is updated and the method still returns True.
            If (myReader.HasRows = True) Then
                ' Runs once per joined row, stopping as soon as Read returns anything but True.
                Do Until myReader.Read <> True
                    ' The SET list is rebuilt from scratch on every pass. The statement therefore
                    ' carries only the assignments for this row's DIV and never any left over from
                    ' an earlier row.
                    sSetSqlString = "UPDATE JISYFINP4 SET "
                    ' NENDO is set to its own value so that the SET list is never empty. Every
                    ' later assignment can then start with a comma, and none needs special
                    ' handling for being first. Quotes in the value are doubled.
                    sSetSqlString += " NENDO =  " & "'" + myReader("tb1_NENDO").ToString.Replace("'", "''") + "'"

                    ' The DIV comparisons are exclusive, so only one branch of each nine-branch
                    ' block fires. The slot number is DIV minus 27: DIV 28 writes J401001 and DIV
                    ' 36 writes J401009. J0010 is the only value copied as quoted text.
                    If (myReader("tb2_DIV") = 28) Then
                        sSetSqlString += ",J401001 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If (myReader("tb2_DIV") = 29) Then
                        sSetSqlString += ",J401002 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If (myReader("tb2_DIV") = 30) Then
                        sSetSqlString += ",J401003 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If (myReader("tb2_DIV") = 31) Then
                        sSetSqlString += ",J401004 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If (myReader("tb2_DIV") = 32) Then
                        sSetSqlString += ",J401005 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If (myReader("tb2_DIV") = 33) Then
                        sSetSqlString += ",J401006 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If (myReader("tb2_DIV") = 34) Then
                        sSetSqlString += ",J401007 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If (myReader("tb2_DIV") = 35) Then
                        sSetSqlString += ",J401008 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If (myReader("tb2_DIV") = 36) Then
                        sSetSqlString += ",J401009 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' nullPos records where the unquoted assignments begin, so the NULL pass after
                    ' the last block only rewrites text past this point. A comma is appended so
                    ' that an empty final value also ends in "=  ,", and trailing commas are
                    ' trimmed afterwards. For example, ",J401104 =  ,J401204 =  5" becomes
                    ' ",J401104 =  NULL,J401204 =  5".
                    Dim nullPos As Integer = sSetSqlString.Length
                    ' From here on, values go in without quotes, so tb2 columns J0011 to J0019
                    ' must hold plain numbers or NULL; an empty assignment is given NULL before
                    ' the WHERE clause is added. The source column keeps its last digits: for
                    ' example, DIV 31 with J0014 becomes J401404.
                    If (myReader("tb2_DIV") = 28) Then
                        ' J0011 feeds the J4011 group at the same DIV slot. DIV 29, for example,
                        ' writes J401102.
                        sSetSqlString += ",J401101 =  " & myReader("tb2_J0011").ToString
                    End If
                    If (myReader("tb2_DIV") = 29) Then
                        sSetSqlString += ",J401102 =  " & myReader("tb2_J0011").ToString
                    End If
                    If (myReader("tb2_DIV") = 30) Then
                        sSetSqlString += ",J401103 =  " & myReader("tb2_J0011").ToString
                    End If
                    If (myReader("tb2_DIV") = 31) Then
                        sSetSqlString += ",J401104 =  " & myReader("tb2_J0011").ToString
                    End If
                    If (myReader("tb2_DIV") = 32) Then
                        sSetSqlString += ",J401105 =  " & myReader("tb2_J0011").ToString
                    End If
                    If (myReader("tb2_DIV") = 33) Then
                        sSetSqlString += ",J401106 =  " & myReader("tb2_J0011").ToString
                    End If
                    If (myReader("tb2_DIV") = 34) Then
                        sSetSqlString += ",J401107 =  " & myReader("tb2_J0011").ToString
                    End If
                    If (myReader("tb2_DIV") = 35) Then
                        sSetSqlString += ",J401108 =  " & myReader("tb2_J0011").ToString
                    End If
                    If (myReader("tb2_DIV") = 36) Then
                        sSetSqlString += ",J401109 =  " & myReader("tb2_J0011").ToString
                    End If

                    ' J0012 feeds the J4012 group. DIV 35 gives slot 35 minus 27, which is 08, so
                    ' it writes J401208.
                    If (myReader("tb2_DIV") = 28) Then
                        sSetSqlString += ",J401201 =  " & myReader("tb2_J0012").ToString
                    End If
                    If (myReader("tb2_DIV") = 29) Then
                        sSetSqlString += ",J401202 =  " & myReader("tb2_J0012").ToString
                    End If
                    If (myReader("tb2_DIV") = 30) Then
                        sSetSqlString += ",J401203 =  " & myReader("tb2_J0012").ToString
                    End If
                    If (myReader("tb2_DIV") = 31) Then
                        sSetSqlString += ",J401204 =  " & myReader("tb2_J0012").ToString
                    End If
                    If (myReader("tb2_DIV") = 32) Then
                        sSetSqlString += ",J401205 =  " & myReader("tb2_J0012").ToString
                    End If
                    If (myReader("tb2_DIV") = 33) Then
                        sSetSqlString += ",J401206 =  " & myReader("tb2_J0012").ToString
                    End If
                    If (myReader("tb2_DIV") = 34) Then
                        sSetSqlString += ",J401207 =  " & myReader("tb2_J0012").ToString
                    End If
                    If (myReader("tb2_DIV") = 35) Then
                        sSetSqlString += ",J401208 =  " & myReader("tb2_J0012").ToString
                    End If
                    If (myReader("tb2_DIV") = 36) Then
                        sSetSqlString += ",J401209 =  " & myReader("tb2_J0012").ToString
                    End If

                    ' J0013 feeds the J4013 group. DIV 30 writes J401303.
                    If (myReader("tb2_DIV") = 28) Then
                        sSetSqlString += ",J401301 =  " & myReader("tb2_J0013").ToString
                    End If
                    If (myReader("tb2_DIV") = 29) Then
                        sSetSqlString += ",J401302 =  " & myReader("tb2_J0013").ToString
                    End If
                    If (myReader("tb2_DIV") = 30) Then
                        sSetSqlString += ",J401303 =  " & myReader("tb2_J0013").ToString
                    End If
                    If (myReader("tb2_DIV") = 31) Then
                        sSetSqlString += ",J401304 =  " & myReader("tb2_J0013").ToString
                    End If
                    If (myReader("tb2_DIV") = 32) Then
                        sSetSqlString += ",J401305 =  " & myReader("tb2_J0013").ToString
                    End If
                    If (myReader("tb2_DIV") = 33) Then
                        sSetSqlString += ",J401306 =  " & myReader("tb2_J0013").ToString
                    End If
                    If (myReader("tb2_DIV") = 34) Then
                        sSetSqlString += ",J401307 =  " & myReader("tb2_J0013").ToString
                    End If
                    If (myReader("tb2_DIV") = 35) Then
                        sSetSqlString += ",J401308 =  " & myReader("tb2_J0013").ToString
                    End If
                    If (myReader("tb2_DIV") = 36) Then
                        sSetSqlString += ",J401309 =  " & myReader("tb2_J0013").ToString
                    End If

                    ' J0014 feeds the J4014 group with the same slot rule. DIV 36 writes J401409.
                    If (myReader("tb2_DIV") = 28) Then
                        sSetSqlString += ",J401401 =  " & myReader("tb2_J0014").ToString
                    End If
                    If (myReader("tb2_DIV") = 29) Then
                        sSetSqlString += ",J401402 =  " & myReader("tb2_J0014").ToString
                    End If
                    If (myReader("tb2_DIV") = 30) Then
                        sSetSqlString += ",J401403 =  " & myReader("tb2_J0014").ToString
                    End If
                    If (myReader("tb2_DIV") = 31) Then
                        sSetSqlString += ",J401404 =  " & myReader("tb2_J0014").ToString
                    End If
                    If (myReader("tb2_DIV") = 32) Then
                        sSetSqlString += ",J401405 =  " & myReader("tb2_J0014").ToString
                    End If
                    If (myReader("tb2_DIV") = 33) Then
                        sSetSqlString += ",J401406 =  " & myReader("tb2_J0014").ToString
                    End If
                    If (myReader("tb2_DIV") = 34) Then
                        sSetSqlString += ",J401407 =  " & myReader("tb2_J0014").ToString
                    End If
                    If (myReader("tb2_DIV") = 35) Then
                        sSetSqlString += ",J401408 =  " & myReader("tb2_J0014").ToString
                    End If
                    If (myReader("tb2_DIV") = 36) Then
                        sSetSqlString += ",J401409 =  " & myReader("tb2_J0014").ToString
                    End If

                    ' J0015 feeds the J4015 group. DIV 32 writes J401505.
                    If (myReader("tb2_DIV") = 28) Then
                        sSetSqlString += ",J401501 =  " & myReader("tb2_J0015").ToString
                    End If
                    If (myReader("tb2_DIV") = 29) Then
                        sSetSqlString += ",J401502 =  " & myReader("tb2_J0015").ToString
                    End If
                    If (myReader("tb2_DIV") = 30) Then
                        sSetSqlString += ",J401503 =  " & myReader("tb2_J0015").ToString
                    End If
                    If (myReader("tb2_DIV") = 31) Then
                        sSetSqlString += ",J401504 =  " & myReader("tb2_J0015").ToString
                    End If
                    If (myReader("tb2_DIV") = 32) Then
                        sSetSqlString += ",J401505 =  " & myReader("tb2_J0015").ToString
                    End If
                    If (myReader("tb2_DIV") = 33) Then
                        sSetSqlString += ",J401506 =  " & myReader("tb2_J0015").ToString
                    End If
                    If (myReader("tb2_DIV") = 34) Then
                        sSetSqlString += ",J401507 =  " & myReader("tb2_J0015").ToString
                    End If
                    If (myReader("tb2_DIV") = 35) Then
                        sSetSqlString += ",J401508 =  " & myReader("tb2_J0015").ToString
                    End If
                    If (myReader("tb2_DIV") = 36) Then
                        sSetSqlString += ",J401509 =  " & myReader("tb2_J0015").ToString
                    End If
                    ' No J0016 source or J4016 target appears, so the mapping goes straight from
                    ' J0015 to J0017. J0017 feeds the J4017 group, and DIV 33 writes J401706.
                    If (myReader("tb2_DIV") = 28) Then
                        sSetSqlString += ",J401701 =  " & myReader("tb2_J0017").ToString
                    End If
                    If (myReader("tb2_DIV") = 29) Then
                        sSetSqlString += ",J401702 =  " & myReader("tb2_J0017").ToString
                    End If
                    If (myReader("tb2_DIV") = 30) Then
                        sSetSqlString += ",J401703 =  " & myReader("tb2_J0017").ToString
                    End If
                    If (myReader("tb2_DIV") = 31) Then
                        sSetSqlString += ",J401704 =  " & myReader("tb2_J0017").ToString
                    End If
                    If (myReader("tb2_DIV") = 32) Then
                        sSetSqlString += ",J401705 =  " & myReader("tb2_J0017").ToString
                    End If
                    If (myReader("tb2_DIV") = 33) Then
                        sSetSqlString += ",J401706 =  " & myReader("tb2_J0017").ToString
                    End If
                    If (myReader("tb2_DIV") = 34) Then
                        sSetSqlString += ",J401707 =  " & myReader("tb2_J0017").ToString
                    End If
                    If (myReader("tb2_DIV") = 35) Then
                        sSetSqlString += ",J401708 =  " & myReader("tb2_J0017").ToString
                    End If
                    If (myReader("tb2_DIV") = 36) Then
                        sSetSqlString += ",J401709 =  " & myReader("tb2_J0017").ToString
                    End If

                    ' J0018 feeds the J4018 group. DIV 34 writes J401807.
                    If (myReader("tb2_DIV") = 28) Then
                        sSetSqlString += ",J401801 =  " & myReader("tb2_J0018").ToString
                    End If
                    If (myReader("tb2_DIV") = 29) Then
                        sSetSqlString += ",J401802 =  " & myReader("tb2_J0018").ToString
                    End If
                    If (myReader("tb2_DIV") = 30) Then
                        sSetSqlString += ",J401803 =  " & myReader("tb2_J0018").ToString
                    End If
                    If (myReader("tb2_DIV") = 31) Then
                        sSetSqlString += ",J401804 =  " & myReader("tb2_J0018").ToString
                    End If
                    If (myReader("tb2_DIV") = 32) Then
                        sSetSqlString += ",J401805 =  " & myReader("tb2_J0018").ToString
                    End If
                    If (myReader("tb2_DIV") = 33) Then
                        sSetSqlString += ",J401806 =  " & myReader("tb2_J0018").ToString
                    End If
                    If (myReader("tb2_DIV") = 34) Then
                        sSetSqlString += ",J401807 =  " & myReader("tb2_J0018").ToString
                    End If
                    If (myReader("tb2_DIV") = 35) Then
                        sSetSqlString += ",J401808 =  " & myReader("tb2_J0018").ToString
                    End If
                    If (myReader("tb2_DIV") = 36) Then
                        sSetSqlString += ",J401809 =  " & myReader("tb2_J0018").ToString
                    End If

                    ' J0019 feeds the J4019 group and is the last value appended before the NULL
                    ' pass. Because a comma is appended before that pass, an empty J0019 still
                    ' becomes NULL.
                    If (myReader("tb2_DIV") = 28) Then
                        sSetSqlString += ",J401901 =  " & myReader("tb2_J0019").ToString
                    End If
                    If (myReader("tb2_DIV") = 29) Then
                        sSetSqlString += ",J401902 =  " & myReader("tb2_J0019").ToString
                    End If
                    If (myReader("tb2_DIV") = 30) Then
                        sSetSqlString += ",J401903 =  " & myReader("tb2_J0019").ToString
                    End If
                    If (myReader("tb2_DIV") = 31) Then
                        sSetSqlString += ",J401904 =  " & myReader("tb2_J0019").ToString
                    End If
                    If (myReader("tb2_DIV") = 32) Then
                        sSetSqlString += ",J401905 =  " & myReader("tb2_J0019").ToString
                    End If
                    If (myReader("tb2_DIV") = 33) Then
                        sSetSqlString += ",J401906 =  " & myReader("tb2_J0019").ToString
                    End If
                    If (myReader("tb2_DIV") = 34) Then
                        sSetSqlString += ",J401907 =  " & myReader("tb2_J0019").ToString
                    End If
                    If (myReader("tb2_DIV") = 35) Then
                        sSetSqlString += ",J401908 =  " & myReader("tb2_J0019").ToString
                    End If
                    If (myReader("tb2_DIV") = 36) Then
                        sSetSqlString += ",J401909 =  " & myReader("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sSetSqlString = sSetSqlString.Substring(0, nullPos) & (sSetSqlString.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses this joined row's own tb1 key. NENDO is quoted with
                    ' its quotes doubled, while TCD and HCD are appended unquoted and must be
                    ' numeric. Rows for different DIVs with the same key update the same tb1 row
                    ' but write different slots. If two rows share a key and a DIV, the one
                    ' executed later wins.
                    sSetSqlString += " where NENDO = " & "'" & myReader("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & myReader("tb1_TCD") & " and HCD = " & myReader("tb1_HCD") & ";"
                    ' Each statement runs as soon as it is built, one call per joined row. If a
                    ' later call fails, updates already executed are not undone here.
                    db.ExecuteSql(sSetSqlString, -1)
                Loop
            End If
            ' Reached after the loop ends, or right away when there are no rows.
            J070311FS8 = True

        Catch ex As Exception
            ' Wraps any failure from the query, the reader or an update, adding the method name to
            ' the message and keeping the original as the inner exception.
            Throw New Exception("J070311FS8 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure. The reader is closed only after the last UPDATE has
            ' run, and the Nothing check covers a failed query call.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
    End Function

End Class

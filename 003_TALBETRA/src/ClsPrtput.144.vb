' Copies values from JISY09F21A rows whose DIV is 19 to 25 into matching columns of JISYFINP3, for
' the year held in gﾈﾝﾄﾞ and the code held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J08022FS7 runs one joined SELECT
' through db.ExecuteSql2, then for each returned row builds and runs one UPDATE through
' db.ExecuteSql, keyed on that row's NENDO, TCD and HCD. The DIV value picks the column slot: DIV
' 19 writes the columns ending in 01, DIV 20 those ending in 02, and so on up to DIV 25 for those
' ending in 07. A key with several DIV rows therefore receives several separate updates. Both
' globals and db must be ready before the call, and any failure surfaces as an exception tagged
' with the method name.
Option Explicit On
Imports System.Data.Odbc
Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True after all rows are processed, including when the join finds none; on any error
    ''' it throws instead, so a normal return never yields False.
    ''' </summary>
    Function J08022FS7() As Boolean

        ' Declared outside the Try so the Finally block can dispose it even when the query itself
        ' fails and it stays Nothing.
        Dim reader As OdbcDataReader = Nothing
        ' Starts False and becomes True only as the last step of the Try; the Catch rethrows, so
        ' this default is never returned.
        Dim ret As Boolean = False
        'JISYFINP3をDiv19～25のJISY09F21A.J0010をJISYFINP3.J301001～J301007
        '                      JISY09F21A.J0011をJISYFINP3.J301101～J301107
        '                      JISY09F21A.J0012をJISYFINP3.J301201～J301207
        '                      JISY09F21A.J0013をJISYFINP3.J301301～J301307
        '                      JISY09F21A.J0014をJISYFINP3.J301401～J301407
        '                      JISY09F21A.J0015をJISYFINP3.J301501～J301507
        '                      JISY09F21A.J0017をJISYFINP3.J301701～J301707
        '                      JISY09F21A.J0018をJISYFINP3.J301801～J301807
        '                      JISY09F21A.J0019をJISYFINP3.J301901～J301907
        '移行顧問に登録する。 
        Dim sqlstr As String = "select "
        ' Each column gets an alias prefixed with its table alias so the loop can read tb1 and tb2
        ' columns that share a base name (NENDO, TCD, HCD) separately; the loop reads only the tb1
        ' key columns and the tb2 DIV and value columns.
        sqlstr += " tb1.NENDO as tb1_NENDO"
        sqlstr += ",tb1.TCD as tb1_TCD"
        sqlstr += ",tb1.HCD as tb1_HCD"
        sqlstr += ",tb1.J301001 as tb1_J301001"
        sqlstr += ",tb1.J301002 as tb1_J301002"
        sqlstr += ",tb1.J301003 as tb1_J301003"
        sqlstr += ",tb1.J301004 as tb1_J301004"
        sqlstr += ",tb1.J301005 as tb1_J301005"
        sqlstr += ",tb1.J301006 as tb1_J301006"
        sqlstr += ",tb1.J301007 as tb1_J301007"
        sqlstr += ",tb1.J301008 as tb1_J301008"
        sqlstr += ",tb1.J301009 as tb1_J301009"
        sqlstr += ",tb1.J301010 as tb1_J301010"
        sqlstr += ",tb1.J301011 as tb1_J301011"
        sqlstr += ",tb1.J301012 as tb1_J301012"
        sqlstr += ",tb1.J301013 as tb1_J301013"
        sqlstr += ",tb1.J301014 as tb1_J301014"
        sqlstr += ",tb1.J301015 as tb1_J301015"
        sqlstr += ",tb1.J301101 as tb1_J301101"
        sqlstr += ",tb1.J301102 as tb1_J301102"
        sqlstr += ",tb1.J301103 as tb1_J301103"
        sqlstr += ",tb1.J301104 as tb1_J301104"
        sqlstr += ",tb1.J301105 as tb1_J301105"
        sqlstr += ",tb1.J301106 as tb1_J301106"
        sqlstr += ",tb1.J301107 as tb1_J301107"
        sqlstr += ",tb1.J301108 as tb1_J301108"
        sqlstr += ",tb1.J301109 as tb1_J301109"
        sqlstr += ",tb1.J301110 as tb1_J301110"
        sqlstr += ",tb1.J301111 as tb1_J301111"
        sqlstr += ",tb1.J301112 as tb1_J301112"
        sqlstr += ",tb1.J301113 as tb1_J301113"
        sqlstr += ",tb1.J301114 as tb1_J301114"
        sqlstr += ",tb1.J301115 as tb1_J301115"
        sqlstr += ",tb1.J301201 as tb1_J301201"
        sqlstr += ",tb1.J301202 as tb1_J301202"
        sqlstr += ",tb1.J301203 as tb1_J301203"
        sqlstr += ",tb1.J301204 as tb1_J301204"
        sqlstr += ",tb1.J301205 as tb1_J301205"
        sqlstr += ",tb1.J301206 as tb1_J301206"
        sqlstr += ",tb1.J301207 as tb1_J301207"
        sqlstr += ",tb1.J301208 as tb1_J301208"
        sqlstr += ",tb1.J301209 as tb1_J301209"
        sqlstr += ",tb1.J301210 as tb1_J301210"
        sqlstr += ",tb1.J301211 as tb1_J301211"
        sqlstr += ",tb1.J301212 as tb1_J301212"
        sqlstr += ",tb1.J301213 as tb1_J301213"
        sqlstr += ",tb1.J301214 as tb1_J301214"
        sqlstr += ",tb1.J301215 as tb1_J301215"
        sqlstr += ",tb1.J301301 as tb1_J301301"
        sqlstr += ",tb1.J301302 as tb1_J301302"
        sqlstr += ",tb1.J301303 as tb1_J301303"
        sqlstr += ",tb1.J301304 as tb1_J301304"
        sqlstr += ",tb1.J301305 as tb1_J301305"
        sqlstr += ",tb1.J301306 as tb1_J301306"
        sqlstr += ",tb1.J301307 as tb1_J301307"
        sqlstr += ",tb1.J301308 as tb1_J301308"
        sqlstr += ",tb1.J301309 as tb1_J301309"
        sqlstr += ",tb1.J301310 as tb1_J301310"
        sqlstr += ",tb1.J301311 as tb1_J301311"
        sqlstr += ",tb1.J301312 as tb1_J301312"
        sqlstr += ",tb1.J301313 as tb1_J301313"
        sqlstr += ",tb1.J301314 as tb1_J301314"
        sqlstr += ",tb1.J301315 as tb1_J301315"
        sqlstr += ",tb1.J301401 as tb1_J301401"
        sqlstr += ",tb1.J301402 as tb1_J301402"
        sqlstr += ",tb1.J301403 as tb1_J301403"
        sqlstr += ",tb1.J301404 as tb1_J301404"
        sqlstr += ",tb1.J301405 as tb1_J301405"
        sqlstr += ",tb1.J301406 as tb1_J301406"
        sqlstr += ",tb1.J301407 as tb1_J301407"
        sqlstr += ",tb1.J301408 as tb1_J301408"
        sqlstr += ",tb1.J301409 as tb1_J301409"
        sqlstr += ",tb1.J301410 as tb1_J301410"
        sqlstr += ",tb1.J301411 as tb1_J301411"
        sqlstr += ",tb1.J301412 as tb1_J301412"
        sqlstr += ",tb1.J301413 as tb1_J301413"
        sqlstr += ",tb1.J301414 as tb1_J301414"
        sqlstr += ",tb1.J301415 as tb1_J301415"
        sqlstr += ",tb1.J301501 as tb1_J301501"
        sqlstr += ",tb1.J301502 as tb1_J301502"
        sqlstr += ",tb1.J301503 as tb1_J301503"
        sqlstr += ",tb1.J301504 as tb1_J301504"
        sqlstr += ",tb1.J301505 as tb1_J301505"
        sqlstr += ",tb1.J301506 as tb1_J301506"
        sqlstr += ",tb1.J301507 as tb1_J301507"
        sqlstr += ",tb1.J301508 as tb1_J301508"
        sqlstr += ",tb1.J301509 as tb1_J301509"
        sqlstr += ",tb1.J301510 as tb1_J301510"
        sqlstr += ",tb1.J301511 as tb1_J301511"
        sqlstr += ",tb1.J301512 as tb1_J301512"
        sqlstr += ",tb1.J301513 as tb1_J301513"
        sqlstr += ",tb1.J301514 as tb1_J301514"
        sqlstr += ",tb1.J301515 as tb1_J301515"
        sqlstr += ",tb1.J301701 as tb1_J301701"
        sqlstr += ",tb1.J301702 as tb1_J301702"
        sqlstr += ",tb1.J301703 as tb1_J301703"
        sqlstr += ",tb1.J301704 as tb1_J301704"
        sqlstr += ",tb1.J301705 as tb1_J301705"
        sqlstr += ",tb1.J301706 as tb1_J301706"
        sqlstr += ",tb1.J301707 as tb1_J301707"
        sqlstr += ",tb1.J301708 as tb1_J301708"
        sqlstr += ",tb1.J301709 as tb1_J301709"
        sqlstr += ",tb1.J301710 as tb1_J301710"
        sqlstr += ",tb1.J301711 as tb1_J301711"
        sqlstr += ",tb1.J301712 as tb1_J301712"
        sqlstr += ",tb1.J301713 as tb1_J301713"
        sqlstr += ",tb1.J301714 as tb1_J301714"
        sqlstr += ",tb1.J301715 as tb1_J301715"
        sqlstr += ",tb1.J301801 as tb1_J301801"
        sqlstr += ",tb1.J301802 as tb1_J301802"
        sqlstr += ",tb1.J301803 as tb1_J301803"
        sqlstr += ",tb1.J301804 as tb1_J301804"
        sqlstr += ",tb1.J301805 as tb1_J301805"
        sqlstr += ",tb1.J301806 as tb1_J301806"
        sqlstr += ",tb1.J301807 as tb1_J301807"
        sqlstr += ",tb1.J301808 as tb1_J301808"
        sqlstr += ",tb1.J301809 as tb1_J301809"
        sqlstr += ",tb1.J301810 as tb1_J301810"
        sqlstr += ",tb1.J301811 as tb1_J301811"
        sqlstr += ",tb1.J301812 as tb1_J301812"
        sqlstr += ",tb1.J301813 as tb1_J301813"
        sqlstr += ",tb1.J301814 as tb1_J301814"
        sqlstr += ",tb1.J301815 as tb1_J301815"
        sqlstr += ",tb1.J301901 as tb1_J301901"
        sqlstr += ",tb1.J301902 as tb1_J301902"
        sqlstr += ",tb1.J301903 as tb1_J301903"
        sqlstr += ",tb1.J301904 as tb1_J301904"
        sqlstr += ",tb1.J301905 as tb1_J301905"
        sqlstr += ",tb1.J301906 as tb1_J301906"
        sqlstr += ",tb1.J301907 as tb1_J301907"
        sqlstr += ",tb1.J301908 as tb1_J301908"
        sqlstr += ",tb1.J301909 as tb1_J301909"
        sqlstr += ",tb1.J301910 as tb1_J301910"
        sqlstr += ",tb1.J301911 as tb1_J301911"
        sqlstr += ",tb1.J301912 as tb1_J301912"
        sqlstr += ",tb1.J301913 as tb1_J301913"
        sqlstr += ",tb1.J301914 as tb1_J301914"
        sqlstr += ",tb1.J301915 as tb1_J301915"
        ' DIV selects the target slot, and the nine tb2 values after it are the sources, each
        ' written into one J30 column family, for example J0013 into J301301 to J301307.
        sqlstr += ",tb2.DIV as tb2_DIV"
        sqlstr += ",tb2.J0010 as tb2_J0010"
        sqlstr += ",tb2.J0011 as tb2_J0011"
        sqlstr += ",tb2.J0012 as tb2_J0012"
        sqlstr += ",tb2.J0013 as tb2_J0013"
        sqlstr += ",tb2.J0014 as tb2_J0014"
        sqlstr += ",tb2.J0015 as tb2_J0015"
        sqlstr += ",tb2.J0017 as tb2_J0017"
        sqlstr += ",tb2.J0018 as tb2_J0018"
        sqlstr += ",tb2.J0019 as tb2_J0019"

        ' Inner join: a JISYFINP3 row with no JISY09F21A counterpart in the DIV range produces no
        ' result row and is left unchanged.
        sqlstr += " from JISYFINP3 as tb1"
        sqlstr += " inner join JISY09F21A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD" 'コードだけで繋ぐ
        ' The bounds 19 and 25 match exactly the seven DIV values the loop's If chains handle, so
        ' every returned row sets one column in each of the nine families.
        sqlstr += " where tb2.DIV between " & 19 & " and " & 25

        ' The year is quoted as text while the code value is concatenated bare as a number; both
        ' come from shared state set elsewhere. Ordering by DIV makes the updates for one key run
        ' from slot 01 upward.
        sqlstr += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "'" _
               & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
               & " order by tb2.DIV;"
        ' All database work sits inside the Try, so the first failure ends the loop; this method
        ' does no rollback of updates already executed.
        Try

            ' HasRows only guards the loop; the Else branch does nothing, and ret still becomes
            ' True.
            reader = db.ExecuteSql2(sqlstr, -1)
            If reader.HasRows = True Then
                ' Each row is one NENDO, TCD, HCD and DIV combination, and the UPDATE string is
                ' rebuilt from scratch for every row.
                Do While reader.Read
                    Dim sqlstr2 As String = "UPDATE JISYFINP3 SET "
                    ' NENDO is set to its own current value so the SET list starts with a term
                    ' that needs no comma, which lets every later assignment begin with ",".
                    sqlstr2 += " NENDO =  " & "'" + reader.Item("tb1_NENDO") + "'"
                    ' These seven If blocks pick exactly one of J301001 to J301007 for J0010,
                    ' using slot = DIV - 18, so DIV 19 gives J301001 and DIV 25 gives J301007.
                    If reader.Item("tb2_DIV") = 19 Then '19番目
                        ' J0010 is wrapped in quotes and written as text. Its text form is used,
                        ' with each apostrophe doubled so the value stays inside the quotes.
                        sqlstr2 += ",J301001 =  " & "'" + reader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' Only one of the seven conditions can hold for a row, so exactly one text
                    ' assignment is appended before nullPos is taken.
                    If reader.Item("tb2_DIV") = 20 Then '20番目
                        sqlstr2 += ",J301002 =  " & "'" + reader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader.Item("tb2_DIV") = 21 Then '21番目
                        sqlstr2 += ",J301003 =  " & "'" + reader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader.Item("tb2_DIV") = 22 Then '22番目
                        sqlstr2 += ",J301004 =  " & "'" + reader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader.Item("tb2_DIV") = 23 Then '23番目
                        sqlstr2 += ",J301005 =  " & "'" + reader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader.Item("tb2_DIV") = 24 Then '24番目
                        sqlstr2 += ",J301006 =  " & "'" + reader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader.Item("tb2_DIV") = 25 Then '25番目
                        sqlstr2 += ",J301007 =  " & "'" + reader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' Marks where the unquoted assignments begin. The NULL rewrite below works
                    ' only on the text after this point, so the quoted J0010 value is never
                    ' touched by it: a NULL J0010 stays an empty text literal '' rather than
                    ' becoming NULL, and a J0010 text that happens to contain "=  ," is not
                    ' altered.
                    Dim nullPos As Integer = sqlstr2.Length
                    ' From here every value is appended bare in its ToString form, so these
                    ' columns take unquoted literals. A NULL source yields "J301101 =  " with
                    ' nothing after it, and the rewrite below turns that into NULL. The same slot
                    ' rule applies: DIV 19 writes J301101.
                    If reader.Item("tb2_DIV") = 19 Then '19番目
                        sqlstr2 += ",J301101 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 20 Then '20番目
                        sqlstr2 += ",J301102 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 21 Then '21番目
                        sqlstr2 += ",J301103 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 22 Then '22番目
                        sqlstr2 += ",J301104 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 23 Then '23番目
                        sqlstr2 += ",J301105 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 24 Then '24番目
                        sqlstr2 += ",J301106 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 25 Then '25番目
                        sqlstr2 += ",J301107 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    ' J0012 goes to J301201 to J301207 by the same DIV - 18 slot; for example, DIV
                    ' 22 writes J301204.
                    If reader.Item("tb2_DIV") = 19 Then '19番目
                        sqlstr2 += ",J301201 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 20 Then '20番目
                        sqlstr2 += ",J301202 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 21 Then '21番目
                        sqlstr2 += ",J301203 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 22 Then '22番目
                        sqlstr2 += ",J301204 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 23 Then '23番目
                        sqlstr2 += ",J301205 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 24 Then '24番目
                        sqlstr2 += ",J301206 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 25 Then '25番目
                        sqlstr2 += ",J301207 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    ' J0013 goes to J301301 to J301307; for DIV 23 the appended text is ",J301305
                    ' =  " followed by the value.
                    If reader.Item("tb2_DIV") = 19 Then '19番目
                        sqlstr2 += ",J301301 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 20 Then '20番目
                        sqlstr2 += ",J301302 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 21 Then '21番目
                        sqlstr2 += ",J301303 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 22 Then '22番目
                        sqlstr2 += ",J301304 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 23 Then '23番目
                        sqlstr2 += ",J301305 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 24 Then '24番目
                        sqlstr2 += ",J301306 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 25 Then '25番目
                        sqlstr2 += ",J301307 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    ' J0014 goes to J301401 to J301407; DIV 20 writes J301402.
                    If reader.Item("tb2_DIV") = 19 Then '19番目
                        sqlstr2 += ",J301401 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 20 Then '20番目
                        sqlstr2 += ",J301402 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 21 Then '21番目
                        sqlstr2 += ",J301403 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 22 Then '22番目
                        sqlstr2 += ",J301404 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 23 Then '23番目
                        sqlstr2 += ",J301405 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 24 Then '24番目
                        sqlstr2 += ",J301406 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 25 Then '25番目
                        sqlstr2 += ",J301407 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    ' J0015 goes to J301501 to J301507; DIV 24 writes J301506.
                    If reader.Item("tb2_DIV") = 19 Then '19番目
                        sqlstr2 += ",J301501 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 20 Then '20番目
                        sqlstr2 += ",J301502 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 21 Then '21番目
                        sqlstr2 += ",J301503 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 22 Then '22番目
                        sqlstr2 += ",J301504 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 23 Then '23番目
                        sqlstr2 += ",J301505 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 24 Then '24番目
                        sqlstr2 += ",J301506 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 25 Then '25番目
                        sqlstr2 += ",J301507 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    ' J0017 goes to J301701 to J301707; DIV 21 writes J301703.
                    If reader.Item("tb2_DIV") = 19 Then '19番目
                        sqlstr2 += ",J301701 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 20 Then '20番目
                        sqlstr2 += ",J301702 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 21 Then '21番目
                        sqlstr2 += ",J301703 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 22 Then '22番目
                        sqlstr2 += ",J301704 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 23 Then '23番目
                        sqlstr2 += ",J301705 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 24 Then '24番目
                        sqlstr2 += ",J301706 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 25 Then '25番目
                        sqlstr2 += ",J301707 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    ' J0018 goes to J301801 to J301807; DIV 25 writes J301807.
                    If reader.Item("tb2_DIV") = 19 Then '19番目
                        sqlstr2 += ",J301801 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 20 Then '20番目
                        sqlstr2 += ",J301802 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 21 Then '21番目
                        sqlstr2 += ",J301803 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 22 Then '22番目
                        sqlstr2 += ",J301804 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 23 Then '23番目
                        sqlstr2 += ",J301805 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 24 Then '24番目
                        sqlstr2 += ",J301806 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 25 Then '25番目
                        sqlstr2 += ",J301807 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    ' Last family, J0019 into J301901 to J301907. Example: a DIV 21 row with J0011
                    ' NULL and J0019 equal to 7 ends with ",J301103 =  ,J301203 =  ... ,J301903 =
                    ' 7". The rewrite appends ",", turns each "=  ," into "=  NULL,", then trims
                    ' the trailing comma, giving ",J301103 =  NULL, ... ,J301903 =  7". The
                    ' appended comma is what lets a NULL in the last assignment be caught too.
                    If reader.Item("tb2_DIV") = 19 Then '19番目
                        sqlstr2 += ",J301901 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 20 Then '20番目
                        sqlstr2 += ",J301902 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 21 Then '21番目
                        sqlstr2 += ",J301903 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 22 Then '22番目
                        sqlstr2 += ",J301904 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 23 Then '23番目
                        sqlstr2 += ",J301905 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 24 Then '24番目
                        sqlstr2 += ",J301906 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 25 Then '25番目
                        sqlstr2 += ",J301907 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sqlstr2 = sqlstr2.Substring(0, nullPos) & (sqlstr2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE uses the tb1 key of the current row, which equals the tb2 key
                    ' through the join, so the update hits the same JISYFINP3 row that was
                    ' selected. NENDO is quoted, while TCD and HCD are written bare as numbers.
                    sqlstr2 += " where NENDO = " & "'" & reader.Item("tb1_NENDO") & "'" _
                    & " and TCD = " & reader.Item("tb1_TCD") _
                    & " and HCD = " & reader.Item("tb1_HCD") & ";" '主キー
                    ' One statement runs per joined row while the reader is still open on that
                    ' row. A key matched by both a DIV 19 and a DIV 20 row gets two updates, each
                    ' filling its own slot.
                    db.ExecuteSql(sqlstr2, -1)
                Loop
            Else
                '処理なし
            End If

            ' Reached only after the loop finishes without an exception.
            ret = True

        Catch ex As Exception
            ' The message gains the method name as a prefix, and the original exception is kept as
            ' InnerException, so the caller can see which step failed and why.
            Throw New Exception("J08022FS7 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike; reader stays Nothing when the query call does not
            ' return one, and the check skips disposal then.
            If reader IsNot Nothing Then reader.Dispose()
        End Try

        ' Always True here, since the only path that leaves ret False ends in a throw.
        Return ret
    End Function

End Class

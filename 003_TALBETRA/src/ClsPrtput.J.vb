' Copies per-category figures from JISY08F11A into slot columns of JISYFINP3 for the rows whose
' NENDO equals gﾈﾝﾄﾞ and whose TCD equals gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so both must be set before J07015FS7 is
' called. One SELECT joins the two tables on NENDO, TCD and HCD and keeps only DIV 31 to 45. Each
' returned row then becomes one UPDATE, built as text and run while the reader stays open. The
' row's DIV picks a slot from 01 to 15. The nine source fields J0010 to J0015 and J0017 to J0019
' land at that slot in the nine column groups J3010xx to J3015xx and J3017xx to J3019xx. The
' member db is used both for the query and for every UPDATE, and a failure reaches the caller as
' an exception.
Partial Public Class ClsPrtput

    '********************************************************************************
    '本自治組織の職員採用試験(一般行政事務)の申込者状況をセットする処理
    '   引数  :なし
    '   戻り値:True:正常、False:エラー
    '
    '   備考  :
    '********************************************************************************
    Public Function J07015FS7() As Boolean

        ' Declared before the Try block so it stays in scope for the Finally block, which must
        ' dispose it whichever way the method leaves.
        Dim OdbcDr As System.Data.Odbc.OdbcDataReader = Nothing        '------->>>20220608
        ' This stays False only on the exception path, where it is never returned.
        Dim RtnStatus As Boolean = False
        ' Holds only the SELECT text. Each UPDATE is assembled in its own string inside the loop,
        ' so this query is built once and is not changed after it is passed on.
        Dim sSql As String = ""

        '-----------------------------20220608-------------------------------------->>>>
        sSql = "select "
        ' The tb1 key columns are read back to rewrite NENDO and to build each UPDATE's WHERE
        ' clause.
        sSql &= " tb1.NENDO as tb1_NENDO"
        ' TCD and HCD complete the three-part key with NENDO. The tb1_ and tb2_ prefixes keep
        ' apart the columns that exist under the same name in both tables. Only the tb1 copies of
        ' the keys are selected, and the join makes them equal to tb2's.
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        ' The target columns follow one pattern: J301, then a group digit, then a two-digit slot
        ' from 01 to 15. This first group, with group digit 0, runs J301001 to J301015 and
        ' receives tb2_J0010 in the loop.
        sSql &= ",tb1.J301001 as tb1_J301001"
        sSql &= ",tb1.J301002 as tb1_J301002"
        sSql &= ",tb1.J301003 as tb1_J301003"
        sSql &= ",tb1.J301004 as tb1_J301004"
        sSql &= ",tb1.J301005 as tb1_J301005"
        sSql &= ",tb1.J301006 as tb1_J301006"
        sSql &= ",tb1.J301007 as tb1_J301007"
        sSql &= ",tb1.J301008 as tb1_J301008"
        sSql &= ",tb1.J301009 as tb1_J301009"
        sSql &= ",tb1.J301010 as tb1_J301010"
        sSql &= ",tb1.J301011 as tb1_J301011"
        sSql &= ",tb1.J301012 as tb1_J301012"
        sSql &= ",tb1.J301013 as tb1_J301013"
        sSql &= ",tb1.J301014 as tb1_J301014"
        sSql &= ",tb1.J301015 as tb1_J301015"
        ' Group 1 starts here and is written from tb2_J0011. In every group the group digit equals
        ' the last digit of its source field name.
        sSql &= ",tb1.J301101 as tb1_J301101"
        sSql &= ",tb1.J301102 as tb1_J301102"
        sSql &= ",tb1.J301103 as tb1_J301103"
        sSql &= ",tb1.J301104 as tb1_J301104"
        sSql &= ",tb1.J301105 as tb1_J301105"
        sSql &= ",tb1.J301106 as tb1_J301106"
        sSql &= ",tb1.J301107 as tb1_J301107"
        sSql &= ",tb1.J301108 as tb1_J301108"
        sSql &= ",tb1.J301109 as tb1_J301109"
        sSql &= ",tb1.J301110 as tb1_J301110"
        sSql &= ",tb1.J301111 as tb1_J301111"
        sSql &= ",tb1.J301112 as tb1_J301112"
        sSql &= ",tb1.J301113 as tb1_J301113"
        sSql &= ",tb1.J301114 as tb1_J301114"
        sSql &= ",tb1.J301115 as tb1_J301115"
        ' Group 2, J301201 to J301215, is written from tb2_J0012.
        sSql &= ",tb1.J301201 as tb1_J301201"
        sSql &= ",tb1.J301202 as tb1_J301202"
        sSql &= ",tb1.J301203 as tb1_J301203"
        sSql &= ",tb1.J301204 as tb1_J301204"
        sSql &= ",tb1.J301205 as tb1_J301205"
        sSql &= ",tb1.J301206 as tb1_J301206"
        sSql &= ",tb1.J301207 as tb1_J301207"
        sSql &= ",tb1.J301208 as tb1_J301208"
        sSql &= ",tb1.J301209 as tb1_J301209"
        sSql &= ",tb1.J301210 as tb1_J301210"
        sSql &= ",tb1.J301211 as tb1_J301211"
        sSql &= ",tb1.J301212 as tb1_J301212"
        sSql &= ",tb1.J301213 as tb1_J301213"
        sSql &= ",tb1.J301214 as tb1_J301214"
        sSql &= ",tb1.J301215 as tb1_J301215"
        ' Group 3, J301301 to J301315, is written from tb2_J0013.
        sSql &= ",tb1.J301301 as tb1_J301301"
        sSql &= ",tb1.J301302 as tb1_J301302"
        sSql &= ",tb1.J301303 as tb1_J301303"
        sSql &= ",tb1.J301304 as tb1_J301304"
        sSql &= ",tb1.J301305 as tb1_J301305"
        sSql &= ",tb1.J301306 as tb1_J301306"
        sSql &= ",tb1.J301307 as tb1_J301307"
        sSql &= ",tb1.J301308 as tb1_J301308"
        sSql &= ",tb1.J301309 as tb1_J301309"
        sSql &= ",tb1.J301310 as tb1_J301310"
        sSql &= ",tb1.J301311 as tb1_J301311"
        sSql &= ",tb1.J301312 as tb1_J301312"
        sSql &= ",tb1.J301313 as tb1_J301313"
        sSql &= ",tb1.J301314 as tb1_J301314"
        sSql &= ",tb1.J301315 as tb1_J301315"
        ' Group 4, J301401 to J301415, is written from tb2_J0014.
        sSql &= ",tb1.J301401 as tb1_J301401"
        sSql &= ",tb1.J301402 as tb1_J301402"
        sSql &= ",tb1.J301403 as tb1_J301403"
        sSql &= ",tb1.J301404 as tb1_J301404"
        sSql &= ",tb1.J301405 as tb1_J301405"
        sSql &= ",tb1.J301406 as tb1_J301406"
        sSql &= ",tb1.J301407 as tb1_J301407"
        sSql &= ",tb1.J301408 as tb1_J301408"
        sSql &= ",tb1.J301409 as tb1_J301409"
        sSql &= ",tb1.J301410 as tb1_J301410"
        sSql &= ",tb1.J301411 as tb1_J301411"
        sSql &= ",tb1.J301412 as tb1_J301412"
        sSql &= ",tb1.J301413 as tb1_J301413"
        sSql &= ",tb1.J301414 as tb1_J301414"
        sSql &= ",tb1.J301415 as tb1_J301415"
        ' Group 5, J301501 to J301515, is written from tb2_J0015.
        sSql &= ",tb1.J301501 as tb1_J301501"
        sSql &= ",tb1.J301502 as tb1_J301502"
        sSql &= ",tb1.J301503 as tb1_J301503"
        sSql &= ",tb1.J301504 as tb1_J301504"
        sSql &= ",tb1.J301505 as tb1_J301505"
        sSql &= ",tb1.J301506 as tb1_J301506"
        sSql &= ",tb1.J301507 as tb1_J301507"
        sSql &= ",tb1.J301508 as tb1_J301508"
        sSql &= ",tb1.J301509 as tb1_J301509"
        sSql &= ",tb1.J301510 as tb1_J301510"
        sSql &= ",tb1.J301511 as tb1_J301511"
        sSql &= ",tb1.J301512 as tb1_J301512"
        sSql &= ",tb1.J301513 as tb1_J301513"
        sSql &= ",tb1.J301514 as tb1_J301514"
        sSql &= ",tb1.J301515 as tb1_J301515"
        ' The group digit goes from 5 to 7 here. J3017xx is paired with tb2_J0017, so the
        ' last-digit pairing still holds.
        sSql &= ",tb1.J301701 as tb1_J301701"
        sSql &= ",tb1.J301702 as tb1_J301702"
        sSql &= ",tb1.J301703 as tb1_J301703"
        sSql &= ",tb1.J301704 as tb1_J301704"
        sSql &= ",tb1.J301705 as tb1_J301705"
        sSql &= ",tb1.J301706 as tb1_J301706"
        sSql &= ",tb1.J301707 as tb1_J301707"
        sSql &= ",tb1.J301708 as tb1_J301708"
        sSql &= ",tb1.J301709 as tb1_J301709"
        sSql &= ",tb1.J301710 as tb1_J301710"
        sSql &= ",tb1.J301711 as tb1_J301711"
        sSql &= ",tb1.J301712 as tb1_J301712"
        sSql &= ",tb1.J301713 as tb1_J301713"
        sSql &= ",tb1.J301714 as tb1_J301714"
        sSql &= ",tb1.J301715 as tb1_J301715"
        ' Group 8, J301801 to J301815, is written from tb2_J0018.
        sSql &= ",tb1.J301801 as tb1_J301801"
        sSql &= ",tb1.J301802 as tb1_J301802"
        sSql &= ",tb1.J301803 as tb1_J301803"
        sSql &= ",tb1.J301804 as tb1_J301804"
        sSql &= ",tb1.J301805 as tb1_J301805"
        sSql &= ",tb1.J301806 as tb1_J301806"
        sSql &= ",tb1.J301807 as tb1_J301807"
        sSql &= ",tb1.J301808 as tb1_J301808"
        sSql &= ",tb1.J301809 as tb1_J301809"
        sSql &= ",tb1.J301810 as tb1_J301810"
        sSql &= ",tb1.J301811 as tb1_J301811"
        sSql &= ",tb1.J301812 as tb1_J301812"
        sSql &= ",tb1.J301813 as tb1_J301813"
        sSql &= ",tb1.J301814 as tb1_J301814"
        sSql &= ",tb1.J301815 as tb1_J301815"
        ' Group 9 is the last of the nine groups. Nine groups of fifteen slots give the 135 J301
        ' columns listed from J301001 to here.
        sSql &= ",tb1.J301901 as tb1_J301901"
        sSql &= ",tb1.J301902 as tb1_J301902"
        sSql &= ",tb1.J301903 as tb1_J301903"
        sSql &= ",tb1.J301904 as tb1_J301904"
        sSql &= ",tb1.J301905 as tb1_J301905"
        sSql &= ",tb1.J301906 as tb1_J301906"
        sSql &= ",tb1.J301907 as tb1_J301907"
        sSql &= ",tb1.J301908 as tb1_J301908"
        sSql &= ",tb1.J301909 as tb1_J301909"
        sSql &= ",tb1.J301910 as tb1_J301910"
        sSql &= ",tb1.J301911 as tb1_J301911"
        sSql &= ",tb1.J301912 as tb1_J301912"
        sSql &= ",tb1.J301913 as tb1_J301913"
        sSql &= ",tb1.J301914 as tb1_J301914"
        sSql &= ",tb1.J301915 as tb1_J301915"
        ' DIV selects the category slot. J0010 through J0015 and J0017 through J0019 supply the
        ' values for the nine column groups written below.
        sSql &= ",tb2.DIV as tb2_DIV"
        ' tb2_J0010 is the source for the one group written as quoted text. Each of the other
        ' eight fields in this list feeds one unquoted numeric group.
        sSql &= ",tb2.J0010 as tb2_J0010"
        sSql &= ",tb2.J0011 as tb2_J0011"
        sSql &= ",tb2.J0012 as tb2_J0012"
        sSql &= ",tb2.J0013 as tb2_J0013"
        sSql &= ",tb2.J0014 as tb2_J0014"
        sSql &= ",tb2.J0015 as tb2_J0015"
        ' The source list goes from J0015 straight to J0017, in step with the target groups going
        ' from J3015xx to J3017xx.
        sSql &= ",tb2.J0017 as tb2_J0017"
        sSql &= ",tb2.J0018 as tb2_J0018"
        ' tb2_J0019 feeds the last target group, J3019xx, which is also the last group appended to
        ' each UPDATE.
        sSql &= ",tb2.J0019 as tb2_J0019"
        ' JISYFINP3 is both read here and updated inside the loop. The UPDATEs change only the
        ' slot columns, never the key columns the join and the WHERE clause depend on, since NENDO
        ' is rewritten with its own value.
        sSql &= " from JISYFINP3 as tb1"
        ' The join keys NENDO, TCD and HCD are also the keys of the UPDATE. Each joined row
        ' therefore maps back to exactly the JISYFINP3 row it was read from.
        sSql &= " inner join JISY08F11A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' This range must match the fifteen slots handled below. A DIV outside 31 to 45 is neither
        ' selected nor mapped to a column. BETWEEN also drops rows with a null DIV, which the
        ' Object-to-number comparisons below rely on.
        sSql &= " where tb2.DIV between 31 and 45"
        ' NENDO is compared as quoted text and TCD as a bare number, so the fiscal year and
        ' prefecture code must keep those forms. The ordering fixes only the DIV sequence. If two
        ' rows share a key and a DIV, their order is not fixed, and the later UPDATE overwrites
        ' the earlier one's slot.
        sSql &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        ' Running the SELECT and every UPDATE sit inside one Try. A failure at any point,
        ' including a malformed UPDATE for a single row, stops the loop and skips all remaining
        ' rows.
        Try
            ' The query text carries gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as they are at this moment, so
            ' changing either one during the loop has no effect on which rows are read.
            OdbcDr = db.ExecuteSql2(sSql, -1)
            ' When no category rows exist for this year and prefecture, nothing is updated and the
            ' function still reports success.
            If OdbcDr.HasRows = True Then
                '帳票データ呼出し
                Do While OdbcDr.Read()
                    ' One UPDATE is built per reader row. Because sSql2 is declared and
                    ' initialised inside the loop, each statement starts fresh.
                    Dim sSql2 As String = "UPDATE JISYFINP3 SET "
                    ' NENDO is set to its own value so the SET list is never empty and every
                    ' conditional clause below can begin with a comma. A row whose DIV matched no
                    ' check would still give a valid UPDATE that changes nothing.
                    sSql2 += " NENDO =  " & "'" & OdbcDr("tb1_NENDO").ToString.Replace("'", "''") & "'"
                    '② 31	 J301001 J301002 J301003 J301004 J301005 J301006 J301007 J301008 J301009 J301010 J301011 J301012 J301013 J301014 J301015
                    If OdbcDr("tb2_DIV") = 31 Then
                        ' The name group is the only one written as a quoted text literal.
                        ' Doubling each apostrophe keeps a value that contains one inside the
                        ' literal instead of ending it early.
                        sSql2 += ",J301001 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    ' Each test repeats the column lookup and compares the Object the reader
                    ' returns with an integer, which Visual Basic resolves at run time. The tests
                    ' are separate Ifs, not ElseIf, so all fifteen run for every row. A row has a
                    ' single DIV, so only one of them matches.
                    If OdbcDr("tb2_DIV") = 32 Then
                        sSql2 += ",J301002 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    ' For example, DIV 33 gives slot 33 - 30 = 03. This row therefore sets J301003
                    ' here and later J301103, J301203 and so on through J301903.
                    If OdbcDr("tb2_DIV") = 33 Then
                        sSql2 += ",J301003 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcDr("tb2_DIV") = 34 Then
                        sSql2 += ",J301004 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcDr("tb2_DIV") = 35 Then
                        sSql2 += ",J301005 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcDr("tb2_DIV") = 36 Then
                        sSql2 += ",J301006 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    ' For DIV 37 the finished UPDATE carries ten assignments: NENDO, then J301007,
                    ' J301107, J301207, J301307, J301407, J301507, J301707, J301807 and J301907.
                    If OdbcDr("tb2_DIV") = 37 Then
                        sSql2 += ",J301007 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcDr("tb2_DIV") = 38 Then
                        sSql2 += ",J301008 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcDr("tb2_DIV") = 39 Then
                        sSql2 += ",J301009 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcDr("tb2_DIV") = 40 Then
                        sSql2 += ",J301010 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcDr("tb2_DIV") = 41 Then
                        sSql2 += ",J301011 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcDr("tb2_DIV") = 42 Then
                        sSql2 += ",J301012 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcDr("tb2_DIV") = 43 Then
                        sSql2 += ",J301013 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcDr("tb2_DIV") = 44 Then
                        sSql2 += ",J301014 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcDr("tb2_DIV") = 45 Then
                        ' There is no Else branch. A DIV without a matching If adds no column to
                        ' this group and leaves that slot unchanged.
                        sSql2 += ",J301015 =  " & "'" & OdbcDr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    '-------------------------------------名前

                    Dim nullPos As Integer = sSql2.Length
                    ' nullPos marks the end of the NENDO and name assignments. The NULL
                    ' substitution later looks only past this point, so a quoted empty name, which
                    ' renders as two apostrophes, is never touched and stays an empty string.
                    If OdbcDr("tb2_DIV") = 31 Then
                        ' From here on, values are appended without quotes, so J0011 through J0019
                        ' must hold numbers. A null becomes an empty string, and that assignment is
                        ' given NULL before the WHERE clause is added.
                        sSql2 &= ",J301101 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    ' The NULL substitution finds an empty value by the text "=  ," with exactly
                    ' two spaces after the equals sign. Every assignment in these numeric groups
                    ' must keep that spacing, or an empty value would be left as a bare "=" in the
                    ' statement.
                    If OdbcDr("tb2_DIV") = 32 Then
                        sSql2 &= ",J301102 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 33 Then
                        sSql2 &= ",J301103 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 34 Then
                        sSql2 &= ",J301104 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 35 Then
                        sSql2 &= ",J301105 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 36 Then
                        sSql2 &= ",J301106 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 37 Then
                        sSql2 &= ",J301107 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 38 Then
                        sSql2 &= ",J301108 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 39 Then
                        sSql2 &= ",J301109 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 40 Then
                        sSql2 &= ",J301110 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 41 Then
                        sSql2 &= ",J301111 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 42 Then
                        sSql2 &= ",J301112 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 43 Then
                        sSql2 &= ",J301113 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 44 Then
                        sSql2 &= ",J301114 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 45 Then
                        sSql2 &= ",J301115 =  " & OdbcDr("tb2_J0011").ToString
                    End If
                    '-------------------------------------性
                    If OdbcDr("tb2_DIV") = 31 Then
                        ' All nine groups test the same DIV, so a row always writes the same slot
                        ' number in every group, and the groups cannot disagree on the slot.
                        sSql2 &= ",J301201 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 32 Then
                        sSql2 &= ",J301202 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 33 Then
                        sSql2 &= ",J301203 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 34 Then
                        sSql2 &= ",J301204 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 35 Then
                        sSql2 &= ",J301205 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 36 Then
                        sSql2 &= ",J301206 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 37 Then
                        sSql2 &= ",J301207 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 38 Then
                        sSql2 &= ",J301208 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 39 Then
                        sSql2 &= ",J301209 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 40 Then
                        sSql2 &= ",J301210 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 41 Then
                        sSql2 &= ",J301211 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 42 Then
                        sSql2 &= ",J301212 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 43 Then
                        sSql2 &= ",J301213 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 44 Then
                        sSql2 &= ",J301214 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 45 Then
                        sSql2 &= ",J301215 =  " & OdbcDr("tb2_J0012").ToString
                    End If
                    '-------------------------------------年齢
                    If OdbcDr("tb2_DIV") = 31 Then
                        ' The value is inserted exactly as ToString gives it. With DIV 31 and
                        ' tb2_J0013 holding 12, this appends ",J301301 =  12".
                        sSql2 &= ",J301301 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 32 Then
                        sSql2 &= ",J301302 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 33 Then
                        sSql2 &= ",J301303 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 34 Then
                        sSql2 &= ",J301304 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 35 Then
                        sSql2 &= ",J301305 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 36 Then
                        sSql2 &= ",J301306 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 37 Then
                        sSql2 &= ",J301307 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 38 Then
                        sSql2 &= ",J301308 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 39 Then
                        sSql2 &= ",J301309 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 40 Then
                        sSql2 &= ",J301310 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 41 Then
                        sSql2 &= ",J301311 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 42 Then
                        sSql2 &= ",J301312 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 43 Then
                        sSql2 &= ",J301313 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 44 Then
                        sSql2 &= ",J301314 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 45 Then
                        sSql2 &= ",J301315 =  " & OdbcDr("tb2_J0013").ToString
                    End If
                    '-------------------------------------国籍
                    If OdbcDr("tb2_DIV") = 31 Then
                        ' Groups 4 and 5 follow the same pattern. A row with DIV 40 writes J301410
                        ' from tb2_J0014 and J301510 from tb2_J0015.
                        sSql2 &= ",J301401 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 32 Then
                        sSql2 &= ",J301402 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 33 Then
                        sSql2 &= ",J301403 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 34 Then
                        sSql2 &= ",J301404 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 35 Then
                        sSql2 &= ",J301405 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    ' Only an empty rendering triggers the NULL substitution. A stored 0 renders
                    ' as "0" and is written as 0, not as NULL.
                    If OdbcDr("tb2_DIV") = 36 Then
                        sSql2 &= ",J301406 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 37 Then
                        sSql2 &= ",J301407 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 38 Then
                        sSql2 &= ",J301408 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 39 Then
                        sSql2 &= ",J301409 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 40 Then
                        sSql2 &= ",J301410 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 41 Then
                        sSql2 &= ",J301411 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 42 Then
                        sSql2 &= ",J301412 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 43 Then
                        sSql2 &= ",J301413 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 44 Then
                        sSql2 &= ",J301414 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 45 Then
                        sSql2 &= ",J301415 =  " & OdbcDr("tb2_J0014").ToString
                    End If
                    '-------------------------------------在住
                    If OdbcDr("tb2_DIV") = 31 Then
                        sSql2 &= ",J301501 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 32 Then
                        sSql2 &= ",J301502 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 33 Then
                        sSql2 &= ",J301503 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 34 Then
                        sSql2 &= ",J301504 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 35 Then
                        sSql2 &= ",J301505 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 36 Then
                        sSql2 &= ",J301506 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 37 Then
                        sSql2 &= ",J301507 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    ' A negative value keeps its minus sign in the text, so DIV 38 with -3 gives
                    ' ",J301508 =  -3", which is still a valid assignment.
                    If OdbcDr("tb2_DIV") = 38 Then
                        sSql2 &= ",J301508 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 39 Then
                        sSql2 &= ",J301509 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 40 Then
                        sSql2 &= ",J301510 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 41 Then
                        sSql2 &= ",J301511 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 42 Then
                        sSql2 &= ",J301512 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 43 Then
                        sSql2 &= ",J301513 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 44 Then
                        sSql2 &= ",J301514 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 45 Then
                        sSql2 &= ",J301515 =  " & OdbcDr("tb2_J0015").ToString
                    End If
                    '-------------------------------------合否判定
                    If OdbcDr("tb2_DIV") = 31 Then
                        ' Each group's If chain is independent of the others. Adding or removing a
                        ' group changes only that group's column in each UPDATE.
                        sSql2 &= ",J301701 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 32 Then
                        sSql2 &= ",J301702 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 33 Then
                        sSql2 &= ",J301703 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 34 Then
                        sSql2 &= ",J301704 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 35 Then
                        sSql2 &= ",J301705 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 36 Then
                        sSql2 &= ",J301706 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 37 Then
                        sSql2 &= ",J301707 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 38 Then
                        sSql2 &= ",J301708 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 39 Then
                        sSql2 &= ",J301709 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 40 Then
                        sSql2 &= ",J301710 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 41 Then
                        sSql2 &= ",J301711 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 42 Then
                        sSql2 &= ",J301712 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 43 Then
                        sSql2 &= ",J301713 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 44 Then
                        sSql2 &= ",J301714 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 45 Then
                        sSql2 &= ",J301715 =  " & OdbcDr("tb2_J0017").ToString
                    End If
                    '-------------------------------------第一次試験合格者
                    If OdbcDr("tb2_DIV") = 31 Then
                        ' For DIV 38 this group writes J301808 from tb2_J0018.
                        sSql2 &= ",J301801 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 32 Then
                        sSql2 &= ",J301802 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 33 Then
                        sSql2 &= ",J301803 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 34 Then
                        sSql2 &= ",J301804 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 35 Then
                        sSql2 &= ",J301805 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 36 Then
                        sSql2 &= ",J301806 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 37 Then
                        sSql2 &= ",J301807 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 38 Then
                        sSql2 &= ",J301808 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 39 Then
                        sSql2 &= ",J301809 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 40 Then
                        sSql2 &= ",J301810 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 41 Then
                        sSql2 &= ",J301811 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 42 Then
                        sSql2 &= ",J301812 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 43 Then
                        sSql2 &= ",J301813 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 44 Then
                        sSql2 &= ",J301814 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 45 Then
                        sSql2 &= ",J301815 =  " & OdbcDr("tb2_J0018").ToString
                    End If
                    '-------------------------------------判定
                    If OdbcDr("tb2_DIV") = 31 Then
                        ' Every group follows the same DIV minus 30 rule. Adding a category means
                        ' adding an If in each of the nine groups and widening the DIV range in
                        ' the WHERE filter together.
                        sSql2 &= ",J301901 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    ' This is the last group appended. Whatever it adds is followed directly by
                    ' the NULL substitution and then by the WHERE clause.
                    If OdbcDr("tb2_DIV") = 32 Then
                        sSql2 &= ",J301902 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 33 Then
                        sSql2 &= ",J301903 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 34 Then
                        sSql2 &= ",J301904 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 35 Then
                        sSql2 &= ",J301905 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 36 Then
                        sSql2 &= ",J301906 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 37 Then
                        sSql2 &= ",J301907 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 38 Then
                        sSql2 &= ",J301908 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 39 Then
                        sSql2 &= ",J301909 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 40 Then
                        sSql2 &= ",J301910 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 41 Then
                        sSql2 &= ",J301911 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 42 Then
                        sSql2 &= ",J301912 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 43 Then
                        sSql2 &= ",J301913 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    If OdbcDr("tb2_DIV") = 44 Then
                        sSql2 &= ",J301914 =  " & OdbcDr("tb2_J0019").ToString
                    End If
                    ' After this group, the text from nullPos onward gets one extra comma, so a
                    ' final empty value also ends in "=  ,". For example, with DIV 33 and
                    ' tb2_J0012 null the tail holds ",J301203 =  ,", which becomes ",J301203 =
                    ' NULL,". TrimEnd then removes the added comma.
                    If OdbcDr("tb2_DIV") = 45 Then
                        ' The WHERE clause is appended only after the substitution, so its text is
                        ' never scanned for the "=  ," pattern.
                        sSql2 &= ",J301915 =  " & OdbcDr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sSql2 = sSql2.Substring(0, nullPos) & (sSql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The UPDATE targets the same NENDO, TCD and HCD the joined row came from. A
                    ' report row with all fifteen categories receives fifteen separate UPDATEs,
                    ' each touching only its own slot, so they do not overwrite one another. TCD
                    ' and HCD are written unquoted and must be numeric.
                    sSql2 += " where NENDO = " & "'" & OdbcDr("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & OdbcDr("tb1_TCD") & " and HCD = " & OdbcDr("tb1_HCD") & ";"
                    ' Each UPDATE runs while the reader is still open on the current row. All
                    ' values it needs have already been copied into sSql2.
                    db.ExecuteSql(sSql2, -1)

                Loop

            End If
            ' This is reached only after every UPDATE has run. Because any exception is rethrown,
            ' the function either returns True or throws; it never returns False.
            RtnStatus = True
        Catch ex As Exception
            ' The function name is prefixed so the caller can see which step failed, and the
            ' original exception is kept as the inner exception. UPDATEs executed before the
            ' failure are not undone here.
            Throw New Exception("J07015FS7 " & ex.Message, ex)
        Finally
            ' OdbcDr is still Nothing if ExecuteSql2 itself threw, hence the check. Otherwise the
            ' reader is disposed on both the success and the error path.
            If OdbcDr IsNot Nothing Then
                ' Disposing the reader closes it after the loop's last UPDATE on the success path,
                ' or as soon as an exception leaves the Try block.
                OdbcDr.Dispose()
            End If
        End Try

        ' The return follows End Try instead of sitting inside it, so the Finally block has
        ' already disposed the reader by the time control gets here.
        Return RtnStatus

    End Function

End Class

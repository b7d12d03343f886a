' Copies values from JISY08F11B into JISYFINP3 for one NENDO and TCD, taken from the module values
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must be set before the call. A single SELECT joins the two
' tables on NENDO, TCD and HCD and keeps only DIV 31 through 45. An OdbcDataReader obtained
' through db.ExecuteSql2 then walks the joined rows in DIV order. For each row, one UPDATE is
' built by string concatenation and run through db.ExecuteSql while the reader is still open. That
' UPDATE is keyed by the tb1 NENDO, TCD and HCD of the row and sets nine columns chosen by DIV.
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Public Class ClsPrtput
    ''' <summary>
    ''' Copies the nine values of each JISY08F11B row with DIV 31 to 45 into the DIV-numbered
    ''' columns of the matching JISYFINP3 record, for the year in gﾈﾝﾄﾞ and the TCD in
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Returns True once every statement has run. Any failure is thrown rather than
    ''' returned, so a caller never receives False.
    ''' </summary>
    Public Function J07016FS7() As Boolean
        ' Rs stays Nothing until ExecuteSql2 returns a reader. The Finally block tests for
        ' Nothing, so when the query call itself throws, no Dispose is attempted on a null
        ' reference and the wrapped exception is the only thing that propagates.
        Dim Rs As OdbcDataReader = Nothing
        ' rtn starts False and becomes True only after the whole loop has finished. The Catch
        ' always rethrows, so the Return at the end is reached only on the success path, and then
        ' rtn holds True.
        Dim rtn As Boolean = False
        ' strSQL1 holds the one SELECT, built before the Try. Anything thrown while building it,
        ' such as ToString called on gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ when it is a Nothing reference, happens
        ' outside the Try and propagates without the "J07016FS7 " prefix that the Catch adds.
        Dim strSQL1 As String = ""

        'Data取出し
        strSQL1 = "select "
        ' Every column gets an alias prefixed with its table, because NENDO, TCD and HCD exist in
        ' both tables. The loop reads values only by these alias names, so renaming an alias here
        ' means renaming it in the loop too.
        strSQL1 += " tb1.NENDO as tb1_NENDO"
        ' tb1_TCD is read in the loop only to build the WHERE key of the UPDATE, where it is
        ' appended bare. The SELECT filters tb1.TCD to gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so this value always
        ' matches the filter value within one call.
        strSQL1 += ",tb1.TCD as tb1_TCD"
        ' HCD is the part of the key that varies within one call. The SELECT does not restrict it,
        ' so the distinct tb1_HCD values decide which JISYFINP3 records receive updates. Each of
        ' those records is reached once for every DIV that its JISY08F11B partner rows carry.
        strSQL1 += ",tb1.HCD as tb1_HCD"
        ' The tb1 value columns come in nine blocks of fifteen. Each name is J30, then a two-digit
        ' block number (10 to 15, then 17 to 19), then a slot from 01 to 15. The slot equals DIV
        ' minus 30, so these 135 names (9 × 15) are the same set of columns that the fifteen
        ' branches of the nine UPDATE blocks can write.
        strSQL1 += ",tb1.J301001 as tb1_J301001"
        strSQL1 += ",tb1.J301002 as tb1_J301002"
        strSQL1 += ",tb1.J301003 as tb1_J301003"
        strSQL1 += ",tb1.J301004 as tb1_J301004"
        strSQL1 += ",tb1.J301005 as tb1_J301005"
        strSQL1 += ",tb1.J301006 as tb1_J301006"
        strSQL1 += ",tb1.J301007 as tb1_J301007"
        strSQL1 += ",tb1.J301008 as tb1_J301008"
        strSQL1 += ",tb1.J301009 as tb1_J301009"
        strSQL1 += ",tb1.J301010 as tb1_J301010"
        strSQL1 += ",tb1.J301011 as tb1_J301011"
        strSQL1 += ",tb1.J301012 as tb1_J301012"
        strSQL1 += ",tb1.J301013 as tb1_J301013"
        strSQL1 += ",tb1.J301014 as tb1_J301014"
        strSQL1 += ",tb1.J301015 as tb1_J301015"
        ' Block 11 starts here. Its slot 01, J301101, is the column that receives tb2_J0011 when a
        ' row carries DIV 31.
        strSQL1 += ",tb1.J301101 as tb1_J301101"
        strSQL1 += ",tb1.J301102 as tb1_J301102"
        strSQL1 += ",tb1.J301103 as tb1_J301103"
        strSQL1 += ",tb1.J301104 as tb1_J301104"
        strSQL1 += ",tb1.J301105 as tb1_J301105"
        strSQL1 += ",tb1.J301106 as tb1_J301106"
        strSQL1 += ",tb1.J301107 as tb1_J301107"
        strSQL1 += ",tb1.J301108 as tb1_J301108"
        strSQL1 += ",tb1.J301109 as tb1_J301109"
        strSQL1 += ",tb1.J301110 as tb1_J301110"
        strSQL1 += ",tb1.J301111 as tb1_J301111"
        strSQL1 += ",tb1.J301112 as tb1_J301112"
        strSQL1 += ",tb1.J301113 as tb1_J301113"
        strSQL1 += ",tb1.J301114 as tb1_J301114"
        strSQL1 += ",tb1.J301115 as tb1_J301115"
        ' Block 12 receives tb2_J0012. Slot 01 matches DIV 31 and slot 15 matches DIV 45.
        strSQL1 += ",tb1.J301201 as tb1_J301201"
        strSQL1 += ",tb1.J301202 as tb1_J301202"
        strSQL1 += ",tb1.J301203 as tb1_J301203"
        strSQL1 += ",tb1.J301204 as tb1_J301204"
        strSQL1 += ",tb1.J301205 as tb1_J301205"
        strSQL1 += ",tb1.J301206 as tb1_J301206"
        strSQL1 += ",tb1.J301207 as tb1_J301207"
        strSQL1 += ",tb1.J301208 as tb1_J301208"
        strSQL1 += ",tb1.J301209 as tb1_J301209"
        strSQL1 += ",tb1.J301210 as tb1_J301210"
        strSQL1 += ",tb1.J301211 as tb1_J301211"
        strSQL1 += ",tb1.J301212 as tb1_J301212"
        strSQL1 += ",tb1.J301213 as tb1_J301213"
        strSQL1 += ",tb1.J301214 as tb1_J301214"
        strSQL1 += ",tb1.J301215 as tb1_J301215"
        strSQL1 += ",tb1.J301301 as tb1_J301301"
        strSQL1 += ",tb1.J301302 as tb1_J301302"
        strSQL1 += ",tb1.J301303 as tb1_J301303"
        strSQL1 += ",tb1.J301304 as tb1_J301304"
        strSQL1 += ",tb1.J301305 as tb1_J301305"
        strSQL1 += ",tb1.J301306 as tb1_J301306"
        strSQL1 += ",tb1.J301307 as tb1_J301307"
        strSQL1 += ",tb1.J301308 as tb1_J301308"
        strSQL1 += ",tb1.J301309 as tb1_J301309"
        strSQL1 += ",tb1.J301310 as tb1_J301310"
        strSQL1 += ",tb1.J301311 as tb1_J301311"
        strSQL1 += ",tb1.J301312 as tb1_J301312"
        strSQL1 += ",tb1.J301313 as tb1_J301313"
        strSQL1 += ",tb1.J301314 as tb1_J301314"
        strSQL1 += ",tb1.J301315 as tb1_J301315"
        strSQL1 += ",tb1.J301401 as tb1_J301401"
        strSQL1 += ",tb1.J301402 as tb1_J301402"
        strSQL1 += ",tb1.J301403 as tb1_J301403"
        strSQL1 += ",tb1.J301404 as tb1_J301404"
        strSQL1 += ",tb1.J301405 as tb1_J301405"
        strSQL1 += ",tb1.J301406 as tb1_J301406"
        strSQL1 += ",tb1.J301407 as tb1_J301407"
        strSQL1 += ",tb1.J301408 as tb1_J301408"
        strSQL1 += ",tb1.J301409 as tb1_J301409"
        strSQL1 += ",tb1.J301410 as tb1_J301410"
        strSQL1 += ",tb1.J301411 as tb1_J301411"
        strSQL1 += ",tb1.J301412 as tb1_J301412"
        strSQL1 += ",tb1.J301413 as tb1_J301413"
        strSQL1 += ",tb1.J301414 as tb1_J301414"
        strSQL1 += ",tb1.J301415 as tb1_J301415"
        ' Block 15 is the last block before the gap in the numbering, and block 17 follows
        ' directly after J301515.
        strSQL1 += ",tb1.J301501 as tb1_J301501"
        strSQL1 += ",tb1.J301502 as tb1_J301502"
        strSQL1 += ",tb1.J301503 as tb1_J301503"
        strSQL1 += ",tb1.J301504 as tb1_J301504"
        strSQL1 += ",tb1.J301505 as tb1_J301505"
        strSQL1 += ",tb1.J301506 as tb1_J301506"
        strSQL1 += ",tb1.J301507 as tb1_J301507"
        strSQL1 += ",tb1.J301508 as tb1_J301508"
        strSQL1 += ",tb1.J301509 as tb1_J301509"
        strSQL1 += ",tb1.J301510 as tb1_J301510"
        strSQL1 += ",tb1.J301511 as tb1_J301511"
        strSQL1 += ",tb1.J301512 as tb1_J301512"
        strSQL1 += ",tb1.J301513 as tb1_J301513"
        strSQL1 += ",tb1.J301514 as tb1_J301514"
        strSQL1 += ",tb1.J301515 as tb1_J301515"
        ' From here the block number is 17, which pairs with source J0017. This keeps the rule
        ' that the block digits equal the last two digits of the source name.
        strSQL1 += ",tb1.J301701 as tb1_J301701"
        strSQL1 += ",tb1.J301702 as tb1_J301702"
        strSQL1 += ",tb1.J301703 as tb1_J301703"
        strSQL1 += ",tb1.J301704 as tb1_J301704"
        strSQL1 += ",tb1.J301705 as tb1_J301705"
        strSQL1 += ",tb1.J301706 as tb1_J301706"
        strSQL1 += ",tb1.J301707 as tb1_J301707"
        strSQL1 += ",tb1.J301708 as tb1_J301708"
        strSQL1 += ",tb1.J301709 as tb1_J301709"
        strSQL1 += ",tb1.J301710 as tb1_J301710"
        strSQL1 += ",tb1.J301711 as tb1_J301711"
        strSQL1 += ",tb1.J301712 as tb1_J301712"
        strSQL1 += ",tb1.J301713 as tb1_J301713"
        strSQL1 += ",tb1.J301714 as tb1_J301714"
        strSQL1 += ",tb1.J301715 as tb1_J301715"
        strSQL1 += ",tb1.J301801 as tb1_J301801"
        strSQL1 += ",tb1.J301802 as tb1_J301802"
        strSQL1 += ",tb1.J301803 as tb1_J301803"
        strSQL1 += ",tb1.J301804 as tb1_J301804"
        strSQL1 += ",tb1.J301805 as tb1_J301805"
        strSQL1 += ",tb1.J301806 as tb1_J301806"
        strSQL1 += ",tb1.J301807 as tb1_J301807"
        strSQL1 += ",tb1.J301808 as tb1_J301808"
        strSQL1 += ",tb1.J301809 as tb1_J301809"
        strSQL1 += ",tb1.J301810 as tb1_J301810"
        strSQL1 += ",tb1.J301811 as tb1_J301811"
        strSQL1 += ",tb1.J301812 as tb1_J301812"
        strSQL1 += ",tb1.J301813 as tb1_J301813"
        strSQL1 += ",tb1.J301814 as tb1_J301814"
        strSQL1 += ",tb1.J301815 as tb1_J301815"
        strSQL1 += ",tb1.J301901 as tb1_J301901"
        strSQL1 += ",tb1.J301902 as tb1_J301902"
        strSQL1 += ",tb1.J301903 as tb1_J301903"
        strSQL1 += ",tb1.J301904 as tb1_J301904"
        strSQL1 += ",tb1.J301905 as tb1_J301905"
        strSQL1 += ",tb1.J301906 as tb1_J301906"
        strSQL1 += ",tb1.J301907 as tb1_J301907"
        strSQL1 += ",tb1.J301908 as tb1_J301908"
        strSQL1 += ",tb1.J301909 as tb1_J301909"
        strSQL1 += ",tb1.J301910 as tb1_J301910"
        strSQL1 += ",tb1.J301911 as tb1_J301911"
        strSQL1 += ",tb1.J301912 as tb1_J301912"
        strSQL1 += ",tb1.J301913 as tb1_J301913"
        strSQL1 += ",tb1.J301914 as tb1_J301914"
        ' J301915 closes the tb1 list. It is the slot that DIV 45 fills from tb2_J0019.
        strSQL1 += ",tb1.J301915 as tb1_J301915"
        ' tb2_DIV selects which set of nine target columns a row fills. J0010 to J0015 and J0017
        ' to J0019 are the nine source values.
        strSQL1 += ",tb2.DIV as tb2_DIV"
        ' Each tb2 source alias is read by name inside its own block of fifteen branches below. A
        ' new source column would need an alias here, a block of fifteen branches, and matching
        ' target columns in JISYFINP3.
        strSQL1 += ",tb2.J0010 as tb2_J0010"
        strSQL1 += ",tb2.J0011 as tb2_J0011"
        strSQL1 += ",tb2.J0012 as tb2_J0012"
        strSQL1 += ",tb2.J0013 as tb2_J0013"
        strSQL1 += ",tb2.J0014 as tb2_J0014"
        strSQL1 += ",tb2.J0015 as tb2_J0015"
        strSQL1 += ",tb2.J0017 as tb2_J0017"
        strSQL1 += ",tb2.J0018 as tb2_J0018"
        strSQL1 += ",tb2.J0019 as tb2_J0019"
        strSQL1 += " from JISYFINP3 as tb1"
        ' The join matches on NENDO, TCD and HCD. Each JISYFINP3 record can therefore pair with up
        ' to fifteen JISY08F11B rows, one per DIV, and it receives one UPDATE per pair. A record
        ' with no DIV in range is left as it was.
        strSQL1 += " inner join JISY08F11B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN includes both ends, so DIV 31 and DIV 45 both pass. The loop depends on this
        ' range: for an integer DIV inside it, each block has one branch that matches. A DIV
        ' outside it would match none, and its UPDATE would only set NENDO to itself.
        strSQL1 += " where tb2.DIV between 31 and 45"
        ' NENDO is quoted with embedded quotes doubled, but gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes in bare, so its
        ' text must be a valid numeric literal for TCD. HCD is not filtered, so every HCD under
        ' that NENDO and TCD is processed. Rows arrive in ascending DIV only, not grouped by HCD.
        ' Each DIV writes its own nine columns, so the order matters only when two source rows
        ' share the same NENDO, TCD, HCD and DIV. In that case the one read later overwrites the
        ' earlier.
        strSQL1 += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' The Try covers the query, the reading of rows and every UPDATE. A failure at any of
        ' these steps ends the whole run at that point, and the pairs already written stay as they
        ' were written.
        Try
            'データを取得する
            Rs = db.ExecuteSql2(strSQL1, -1)
            ' When no pair matches, nothing is written and the function still returns True.
            If Rs.HasRows = True Then
                ' Each pass handles one joined pair. Read moves to the next row and returns False
                ' after the last one, which ends the loop. Because the reader stays open across
                ' every ExecuteSql call, db has to accept a write while this read is still in
                ' progress.
                Do While Rs.Read = True
                    ' strSQL starts empty for every row, so no clause from the previous DIV
                    ' carries over into this statement.
                    Dim strSQL As String = ""

                    'Data更新  
                    strSQL = "UPDATE JISYFINP3 SET "
                    ' The SET list always opens with NENDO assigned its own current value. This
                    ' changes nothing, but it gives the list a first item, so every clause added
                    ' below can start with a comma whatever DIV holds.
                    strSQL += " NENDO =  " & "'" + Replace(Rs.Item("tb1_NENDO").ToString, "'", "''") + "'"
                    ' Each joined row carries one DIV from 31 to 45, and exactly one test in each
                    ' of the nine blocks matches it. A row therefore writes nine columns. Each
                    ' target name is J30, then the last two digits of the source name, then DIV
                    ' minus 30 as two digits. For DIV 37, J0010 goes to J301007, J0012 to J301207
                    ' and J0019 to J301907. No J0016 source is read and no J3016xx column is
                    ' written. Rs.Item returns Object, so each "= 31" style test converts the
                    ' value at run time, and DIV must hold something convertible to a number.
                    If Rs.Item("tb2_DIV") = 31 Then
                        ' J0010 is the only value written as a quoted text literal, with embedded
                        ' single quotes doubled. The other eight values are inserted bare.
                        strSQL += ",J301001 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' Each test is a separate If rather than an ElseIf, so all fifteen comparisons
                    ' are evaluated for every row, and the single match comes only from the row
                    ' holding one DIV. With DIV 32 and a J0010 text of A'B, this branch alone
                    ' appends ",J301002 =  'A''B'".
                    If Rs.Item("tb2_DIV") = 32 Then
                        strSQL += ",J301002 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Rs.Item("tb2_DIV") = 33 Then
                        strSQL += ",J301003 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Rs.Item("tb2_DIV") = 34 Then
                        strSQL += ",J301004 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Rs.Item("tb2_DIV") = 35 Then
                        strSQL += ",J301005 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Rs.Item("tb2_DIV") = 36 Then
                        strSQL += ",J301006 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Rs.Item("tb2_DIV") = 37 Then
                        strSQL += ",J301007 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Rs.Item("tb2_DIV") = 38 Then
                        strSQL += ",J301008 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Rs.Item("tb2_DIV") = 39 Then
                        strSQL += ",J301009 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Rs.Item("tb2_DIV") = 40 Then
                        strSQL += ",J301010 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Rs.Item("tb2_DIV") = 41 Then
                        strSQL += ",J301011 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Rs.Item("tb2_DIV") = 42 Then
                        strSQL += ",J301012 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Rs.Item("tb2_DIV") = 43 Then
                        strSQL += ",J301013 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Rs.Item("tb2_DIV") = 44 Then
                        strSQL += ",J301014 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' DIV 45 is the top of the range, so it maps to slot 15 (45 minus 30). This is
                    ' the last branch that can add a J0010 clause.
                    If Rs.Item("tb2_DIV") = 45 Then
                        strSQL += ",J301015 =  " & "'" + Replace(Rs.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos records the length of the statement after the quoted J0010 clause
                    ' and before any unquoted clause. The NULL substitution later works only on
                    ' the text from this point on. An empty J0010 therefore stays as the quoted ''
                    ' and is not turned into NULL. For example, ",J301107 =  ,J301207 =  5" gains
                    ' a trailing comma, becomes ",J301107 =  NULL,J301207 =  5," and is then
                    ' trimmed of that final comma.
                    Dim nullPos As Integer = strSQL.Length
                    ' This is the J0011 block. For DIV 31 with a J0011 value of 120, it appends
                    ' ",J301101 =  120", and the value goes in exactly as ToString prints it.
                    If Rs.Item("tb2_DIV") = 31 Then
                        ' J0011 to J0019 go in unquoted through ToString, so each must print as a
                        ' literal the database accepts for its target column. A null is read as
                        ' DBNull, whose text is empty. Such a clause is given NULL before the WHERE
                        ' clause is added.
                        strSQL += ",J301101 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    ' Numbers are printed by ToString in the current culture of the thread. The
                    ' decimal separator it produces must therefore be one that the SQL parser
                    ' reads as part of the number, or the text would not form a single literal.
                    If Rs.Item("tb2_DIV") = 32 Then
                        strSQL += ",J301102 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 33 Then
                        strSQL += ",J301103 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 34 Then
                        strSQL += ",J301104 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 35 Then
                        strSQL += ",J301105 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 36 Then
                        strSQL += ",J301106 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 37 Then
                        strSQL += ",J301107 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 38 Then
                        strSQL += ",J301108 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 39 Then
                        strSQL += ",J301109 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 40 Then
                        strSQL += ",J301110 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 41 Then
                        strSQL += ",J301111 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 42 Then
                        strSQL += ",J301112 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 43 Then
                        strSQL += ",J301113 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 44 Then
                        strSQL += ",J301114 =  " + Rs.Item("tb2_J0011").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 45 Then
                        strSQL += ",J301115 =  " + Rs.Item("tb2_J0011").ToString
                    End If

                    ' The J0012 block uses the same slot rule as the other blocks. For example,
                    ' DIV 40 writes J301210 (40 minus 30 gives slot 10).
                    If Rs.Item("tb2_DIV") = 31 Then
                        strSQL += ",J301201 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 32 Then
                        strSQL += ",J301202 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 33 Then
                        strSQL += ",J301203 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 34 Then
                        strSQL += ",J301204 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 35 Then
                        strSQL += ",J301205 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 36 Then
                        strSQL += ",J301206 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 37 Then
                        strSQL += ",J301207 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 38 Then
                        strSQL += ",J301208 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 39 Then
                        strSQL += ",J301209 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 40 Then
                        strSQL += ",J301210 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 41 Then
                        strSQL += ",J301211 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 42 Then
                        strSQL += ",J301212 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 43 Then
                        strSQL += ",J301213 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 44 Then
                        strSQL += ",J301214 =  " + Rs.Item("tb2_J0012").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 45 Then
                        strSQL += ",J301215 =  " + Rs.Item("tb2_J0012").ToString
                    End If

                    ' The J0013 block writes to block 13. For example, DIV 43 lands in J301313.
                    If Rs.Item("tb2_DIV") = 31 Then
                        strSQL += ",J301301 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 32 Then
                        strSQL += ",J301302 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 33 Then
                        strSQL += ",J301303 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 34 Then
                        strSQL += ",J301304 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 35 Then
                        strSQL += ",J301305 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 36 Then
                        strSQL += ",J301306 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 37 Then
                        strSQL += ",J301307 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 38 Then
                        strSQL += ",J301308 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 39 Then
                        strSQL += ",J301309 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 40 Then
                        strSQL += ",J301310 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 41 Then
                        strSQL += ",J301311 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 42 Then
                        strSQL += ",J301312 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 43 Then
                        strSQL += ",J301313 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 44 Then
                        strSQL += ",J301314 =  " + Rs.Item("tb2_J0013").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 45 Then
                        strSQL += ",J301315 =  " + Rs.Item("tb2_J0013").ToString
                    End If

                    ' The J0014 block writes to block 14. For example, DIV 31 lands in J301401.
                    If Rs.Item("tb2_DIV") = 31 Then
                        strSQL += ",J301401 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 32 Then
                        strSQL += ",J301402 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 33 Then
                        strSQL += ",J301403 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 34 Then
                        strSQL += ",J301404 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 35 Then
                        strSQL += ",J301405 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 36 Then
                        strSQL += ",J301406 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 37 Then
                        strSQL += ",J301407 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 38 Then
                        strSQL += ",J301408 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 39 Then
                        strSQL += ",J301409 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 40 Then
                        strSQL += ",J301410 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 41 Then
                        strSQL += ",J301411 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 42 Then
                        strSQL += ",J301412 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 43 Then
                        strSQL += ",J301413 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 44 Then
                        strSQL += ",J301414 =  " + Rs.Item("tb2_J0014").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 45 Then
                        strSQL += ",J301415 =  " + Rs.Item("tb2_J0014").ToString
                    End If

                    ' The J0015 block is the last one before the gap where J0016 would be. For
                    ' example, DIV 45 lands in J301515.
                    If Rs.Item("tb2_DIV") = 31 Then
                        strSQL += ",J301501 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 32 Then
                        strSQL += ",J301502 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 33 Then
                        strSQL += ",J301503 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 34 Then
                        strSQL += ",J301504 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 35 Then
                        strSQL += ",J301505 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 36 Then
                        strSQL += ",J301506 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 37 Then
                        strSQL += ",J301507 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 38 Then
                        strSQL += ",J301508 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 39 Then
                        strSQL += ",J301509 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 40 Then
                        strSQL += ",J301510 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 41 Then
                        strSQL += ",J301511 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 42 Then
                        strSQL += ",J301512 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 43 Then
                        strSQL += ",J301513 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 44 Then
                        strSQL += ",J301514 =  " + Rs.Item("tb2_J0015").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 45 Then
                        strSQL += ",J301515 =  " + Rs.Item("tb2_J0015").ToString
                    End If

                    ' The sources jump from J0015 to J0017, and the targets jump from J3015xx to
                    ' J3017xx in step. For DIV 31, J0017 lands in J301701.
                    If Rs.Item("tb2_DIV") = 31 Then
                        strSQL += ",J301701 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 32 Then
                        strSQL += ",J301702 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 33 Then
                        strSQL += ",J301703 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 34 Then
                        strSQL += ",J301704 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 35 Then
                        strSQL += ",J301705 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 36 Then
                        strSQL += ",J301706 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 37 Then
                        strSQL += ",J301707 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 38 Then
                        strSQL += ",J301708 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 39 Then
                        strSQL += ",J301709 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 40 Then
                        strSQL += ",J301710 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 41 Then
                        strSQL += ",J301711 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 42 Then
                        strSQL += ",J301712 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 43 Then
                        strSQL += ",J301713 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 44 Then
                        strSQL += ",J301714 =  " + Rs.Item("tb2_J0017").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 45 Then
                        strSQL += ",J301715 =  " + Rs.Item("tb2_J0017").ToString
                    End If

                    ' The J0018 block writes to block 18. For example, DIV 36 lands in J301806.
                    If Rs.Item("tb2_DIV") = 31 Then
                        strSQL += ",J301801 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 32 Then
                        strSQL += ",J301802 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 33 Then
                        strSQL += ",J301803 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 34 Then
                        strSQL += ",J301804 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 35 Then
                        strSQL += ",J301805 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 36 Then
                        strSQL += ",J301806 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 37 Then
                        strSQL += ",J301807 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 38 Then
                        strSQL += ",J301808 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 39 Then
                        strSQL += ",J301809 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 40 Then
                        strSQL += ",J301810 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 41 Then
                        strSQL += ",J301811 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 42 Then
                        strSQL += ",J301812 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 43 Then
                        strSQL += ",J301813 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 44 Then
                        strSQL += ",J301814 =  " + Rs.Item("tb2_J0018").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 45 Then
                        strSQL += ",J301815 =  " + Rs.Item("tb2_J0018").ToString
                    End If

                    ' The J0019 block supplies the last SET clause. Its value has no comma after
                    ' it until the substitution step appends one. That appended comma is what lets
                    ' an empty J0019 be caught too: ",J301901 =  " followed by "," becomes
                    ' ",J301901 =  NULL," before the trim.
                    If Rs.Item("tb2_DIV") = 31 Then
                        strSQL += ",J301901 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 32 Then
                        strSQL += ",J301902 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 33 Then
                        strSQL += ",J301903 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 34 Then
                        strSQL += ",J301904 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 35 Then
                        strSQL += ",J301905 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 36 Then
                        strSQL += ",J301906 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 37 Then
                        strSQL += ",J301907 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 38 Then
                        strSQL += ",J301908 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 39 Then
                        strSQL += ",J301909 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 40 Then
                        strSQL += ",J301910 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 41 Then
                        strSQL += ",J301911 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 42 Then
                        strSQL += ",J301912 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 43 Then
                        strSQL += ",J301913 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 44 Then
                        strSQL += ",J301914 =  " + Rs.Item("tb2_J0019").ToString
                    End If
                    If Rs.Item("tb2_DIV") = 45 Then
                        ' After this branch, every row's SET list holds the NENDO self-assignment
                        ' plus exactly nine clauses, one from each block. The WHERE clause that
                        ' follows is taken from the same joined row.
                        strSQL += ",J301915 =  " + Rs.Item("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQL = strSQL.Substring(0, nullPos) & (strSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The key comes from the tb1 side of the same joined row, so each statement
                    ' touches only the record that row was joined to. TCD and HCD are appended
                    ' bare, exactly as read.
                    strSQL += " where NENDO = '" & Replace(Rs.Item("tb1_NENDO").ToString, "'", "''") & "'" &
                " and TCD = " & Rs.Item("tb1_TCD") &
                " and HCD = " & Rs.Item("tb1_HCD") & ";"
                    ' Each pair is written by its own statement while the reader is still
                    ' positioned on that row.
                    db.ExecuteSql(strSQL, -1)
                Loop
            End If

            ' rtn is set only after the loop ends. On any exception the catch rethrows with
            ' "J07016FS7 " ahead of the message and keeps the original as the inner exception.
            rtn = True
        Catch ex As Exception
            'エラーが発生したとき
            Throw New Exception("J07016FS7 " + ex.Message, ex)
        Finally
            'オブジェクトを解放する
            If Rs IsNot Nothing Then
                ' This runs on success and on failure alike, so the reader is released even when
                ' an UPDATE throws part-way through the loop.
                Rs.Dispose()
            End If
        End Try

        ' The function only reaches this line when no exception was raised, so the value returned
        ' here is always True. Failures reach the caller as the rethrown exception instead.
        Return rtn

    End Function

End Class

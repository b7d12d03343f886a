' Copies the DIV 19 to 27 rows of JISY08F111 into columns of the matching JISYFINP3 rows, for the
' year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07032FS7 runs one joined SELECT through
' db.ExecuteSql2. For each result row it then builds an UPDATE whose target columns are picked by
' that row's DIV, and runs it through db.ExecuteSql. Beyond its own locals, the method relies only
' on the shared db object and those two globals. Each DIV writes its own set of columns, so
' several source rows for one JISYFINP3 key fill different columns of that key rather than
' overwriting each other.
Option Explicit On

Imports System.Data.Odbc
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Web

Partial Public Class ClsPrtput

    ''' <summary>
    ''' The result is built in two phases: first read every joined row, then issue one UPDATE per
    ''' row. It returns True once all rows are processed, including when the join is empty. Any
    ''' failure is rethrown instead of returned, so a caller never actually receives False and must
    ''' handle the exception.
    ''' </summary>
    Public Function J07032FS7() As Boolean
        ' Declared outside the Try and set to Nothing so the Finally block can test it whether or
        ' not ExecuteSql2 got as far as returning a reader.
        Dim Rs As OdbcDataReader = Nothing
        ' Stays False only on paths that end in a thrown exception.
        Dim pFlg As Boolean = False
        Dim SqlWk As String

        ' Every selected column gets a table-prefixed alias, so columns with the same name in both
        ' tables (NENDO, TCD, HCD) can be read apart as Rs("tb1_...") and Rs("tb2_...").
        SqlWk = "select "
        SqlWk += " tb1.NENDO as tb1_NENDO"
        SqlWk += ",tb1.TCD as tb1_TCD"
        SqlWk += ",tb1.HCD as tb1_HCD"
        SqlWk += ",tb1.J301001 as tb1_J301001"
        SqlWk += ",tb1.J301002 as tb1_J301002"
        SqlWk += ",tb1.J301003 as tb1_J301003"
        SqlWk += ",tb1.J301004 as tb1_J301004"
        SqlWk += ",tb1.J301005 as tb1_J301005"
        SqlWk += ",tb1.J301006 as tb1_J301006"
        SqlWk += ",tb1.J301007 as tb1_J301007"
        SqlWk += ",tb1.J301008 as tb1_J301008"
        SqlWk += ",tb1.J301009 as tb1_J301009"
        SqlWk += ",tb1.J301010 as tb1_J301010"
        SqlWk += ",tb1.J301011 as tb1_J301011"
        SqlWk += ",tb1.J301012 as tb1_J301012"
        SqlWk += ",tb1.J301013 as tb1_J301013"
        SqlWk += ",tb1.J301014 as tb1_J301014"
        SqlWk += ",tb1.J301015 as tb1_J301015"
        SqlWk += ",tb1.J301101 as tb1_J301101"
        SqlWk += ",tb1.J301102 as tb1_J301102"
        SqlWk += ",tb1.J301103 as tb1_J301103"
        SqlWk += ",tb1.J301104 as tb1_J301104"
        SqlWk += ",tb1.J301105 as tb1_J301105"
        SqlWk += ",tb1.J301106 as tb1_J301106"
        SqlWk += ",tb1.J301107 as tb1_J301107"
        SqlWk += ",tb1.J301108 as tb1_J301108"
        SqlWk += ",tb1.J301109 as tb1_J301109"
        SqlWk += ",tb1.J301110 as tb1_J301110"
        SqlWk += ",tb1.J301111 as tb1_J301111"
        SqlWk += ",tb1.J301112 as tb1_J301112"
        SqlWk += ",tb1.J301113 as tb1_J301113"
        SqlWk += ",tb1.J301114 as tb1_J301114"
        SqlWk += ",tb1.J301115 as tb1_J301115"
        SqlWk += ",tb1.J301201 as tb1_J301201"
        SqlWk += ",tb1.J301202 as tb1_J301202"
        SqlWk += ",tb1.J301203 as tb1_J301203"
        SqlWk += ",tb1.J301204 as tb1_J301204"
        SqlWk += ",tb1.J301205 as tb1_J301205"
        SqlWk += ",tb1.J301206 as tb1_J301206"
        SqlWk += ",tb1.J301207 as tb1_J301207"
        SqlWk += ",tb1.J301208 as tb1_J301208"
        SqlWk += ",tb1.J301209 as tb1_J301209"
        SqlWk += ",tb1.J301210 as tb1_J301210"
        SqlWk += ",tb1.J301211 as tb1_J301211"
        SqlWk += ",tb1.J301212 as tb1_J301212"
        SqlWk += ",tb1.J301213 as tb1_J301213"
        SqlWk += ",tb1.J301214 as tb1_J301214"
        SqlWk += ",tb1.J301215 as tb1_J301215"
        SqlWk += ",tb1.J301301 as tb1_J301301"
        SqlWk += ",tb1.J301302 as tb1_J301302"
        SqlWk += ",tb1.J301303 as tb1_J301303"
        SqlWk += ",tb1.J301304 as tb1_J301304"
        SqlWk += ",tb1.J301305 as tb1_J301305"
        SqlWk += ",tb1.J301306 as tb1_J301306"
        SqlWk += ",tb1.J301307 as tb1_J301307"
        SqlWk += ",tb1.J301308 as tb1_J301308"
        SqlWk += ",tb1.J301309 as tb1_J301309"
        SqlWk += ",tb1.J301310 as tb1_J301310"
        SqlWk += ",tb1.J301311 as tb1_J301311"
        SqlWk += ",tb1.J301312 as tb1_J301312"
        SqlWk += ",tb1.J301313 as tb1_J301313"
        SqlWk += ",tb1.J301314 as tb1_J301314"
        SqlWk += ",tb1.J301315 as tb1_J301315"
        SqlWk += ",tb1.J301401 as tb1_J301401"
        SqlWk += ",tb1.J301402 as tb1_J301402"
        SqlWk += ",tb1.J301403 as tb1_J301403"
        SqlWk += ",tb1.J301404 as tb1_J301404"
        SqlWk += ",tb1.J301405 as tb1_J301405"
        SqlWk += ",tb1.J301406 as tb1_J301406"
        SqlWk += ",tb1.J301407 as tb1_J301407"
        SqlWk += ",tb1.J301408 as tb1_J301408"
        SqlWk += ",tb1.J301409 as tb1_J301409"
        SqlWk += ",tb1.J301410 as tb1_J301410"
        SqlWk += ",tb1.J301411 as tb1_J301411"
        SqlWk += ",tb1.J301412 as tb1_J301412"
        SqlWk += ",tb1.J301413 as tb1_J301413"
        SqlWk += ",tb1.J301414 as tb1_J301414"
        SqlWk += ",tb1.J301415 as tb1_J301415"
        SqlWk += ",tb1.J301501 as tb1_J301501"
        SqlWk += ",tb1.J301502 as tb1_J301502"
        SqlWk += ",tb1.J301503 as tb1_J301503"
        SqlWk += ",tb1.J301504 as tb1_J301504"
        SqlWk += ",tb1.J301505 as tb1_J301505"
        SqlWk += ",tb1.J301506 as tb1_J301506"
        SqlWk += ",tb1.J301507 as tb1_J301507"
        SqlWk += ",tb1.J301508 as tb1_J301508"
        SqlWk += ",tb1.J301509 as tb1_J301509"
        SqlWk += ",tb1.J301510 as tb1_J301510"
        SqlWk += ",tb1.J301511 as tb1_J301511"
        SqlWk += ",tb1.J301512 as tb1_J301512"
        SqlWk += ",tb1.J301513 as tb1_J301513"
        SqlWk += ",tb1.J301514 as tb1_J301514"
        SqlWk += ",tb1.J301515 as tb1_J301515"
        SqlWk += ",tb1.J301701 as tb1_J301701"
        SqlWk += ",tb1.J301702 as tb1_J301702"
        SqlWk += ",tb1.J301703 as tb1_J301703"
        SqlWk += ",tb1.J301704 as tb1_J301704"
        SqlWk += ",tb1.J301705 as tb1_J301705"
        SqlWk += ",tb1.J301706 as tb1_J301706"
        SqlWk += ",tb1.J301707 as tb1_J301707"
        SqlWk += ",tb1.J301708 as tb1_J301708"
        SqlWk += ",tb1.J301709 as tb1_J301709"
        SqlWk += ",tb1.J301710 as tb1_J301710"
        SqlWk += ",tb1.J301711 as tb1_J301711"
        SqlWk += ",tb1.J301712 as tb1_J301712"
        SqlWk += ",tb1.J301713 as tb1_J301713"
        SqlWk += ",tb1.J301714 as tb1_J301714"
        SqlWk += ",tb1.J301715 as tb1_J301715"
        SqlWk += ",tb1.J301801 as tb1_J301801"
        SqlWk += ",tb1.J301802 as tb1_J301802"
        SqlWk += ",tb1.J301803 as tb1_J301803"
        SqlWk += ",tb1.J301804 as tb1_J301804"
        SqlWk += ",tb1.J301805 as tb1_J301805"
        SqlWk += ",tb1.J301806 as tb1_J301806"
        SqlWk += ",tb1.J301807 as tb1_J301807"
        SqlWk += ",tb1.J301808 as tb1_J301808"
        SqlWk += ",tb1.J301809 as tb1_J301809"
        SqlWk += ",tb1.J301810 as tb1_J301810"
        SqlWk += ",tb1.J301811 as tb1_J301811"
        SqlWk += ",tb1.J301812 as tb1_J301812"
        SqlWk += ",tb1.J301813 as tb1_J301813"
        SqlWk += ",tb1.J301814 as tb1_J301814"
        SqlWk += ",tb1.J301815 as tb1_J301815"
        SqlWk += ",tb1.J301901 as tb1_J301901"
        SqlWk += ",tb1.J301902 as tb1_J301902"
        SqlWk += ",tb1.J301903 as tb1_J301903"
        SqlWk += ",tb1.J301904 as tb1_J301904"
        SqlWk += ",tb1.J301905 as tb1_J301905"
        SqlWk += ",tb1.J301906 as tb1_J301906"
        SqlWk += ",tb1.J301907 as tb1_J301907"
        SqlWk += ",tb1.J301908 as tb1_J301908"
        SqlWk += ",tb1.J301909 as tb1_J301909"
        SqlWk += ",tb1.J301910 as tb1_J301910"
        SqlWk += ",tb1.J301911 as tb1_J301911"
        SqlWk += ",tb1.J301912 as tb1_J301912"
        SqlWk += ",tb1.J301913 as tb1_J301913"
        SqlWk += ",tb1.J301914 as tb1_J301914"
        SqlWk += ",tb1.J301915 as tb1_J301915"
        ' From tb2 come DIV, which picks the target columns, and J0010 to J0015 plus J0017 to
        ' J0019, which are the values written. No J0016 is selected.
        SqlWk += ",tb2.DIV as tb2_DIV"
        SqlWk += ",tb2.J0010 as tb2_J0010"
        SqlWk += ",tb2.J0011 as tb2_J0011"
        SqlWk += ",tb2.J0012 as tb2_J0012"
        SqlWk += ",tb2.J0013 as tb2_J0013"
        SqlWk += ",tb2.J0014 as tb2_J0014"
        SqlWk += ",tb2.J0015 as tb2_J0015"
        SqlWk += ",tb2.J0017 as tb2_J0017"
        SqlWk += ",tb2.J0018 as tb2_J0018"
        SqlWk += ",tb2.J0019 as tb2_J0019"
        ' The rows read from tb1 are the same JISYFINP3 rows that the loop later updates.
        SqlWk += " from JISYFINP3 as tb1"
        ' The inner join keeps only JISYFINP3 rows with a JISY08F111 row of equal NENDO, TCD and
        ' HCD. One result row appears per matching tb2 row, so a key with both DIV 19 and DIV 20
        ' rows is updated twice, each time in different columns.
        SqlWk += " inner join JISY08F111 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV is limited to 19 through 27, the only values the loop maps to columns. The target
        ' column suffix is DIV minus 18, so DIV 19 fills the ...01 columns and DIV 27 fills the
        ' ...09 columns.
        SqlWk += " where tb2.DIV between 19 and 27"
        ' NENDO is compared as a quoted string with single quotes doubled. TCD is inserted
        ' unquoted through ToString, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ has to render as a plain numeric literal.
        ' Ordering by DIV makes the updates run from DIV 19 upward.
        SqlWk += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The reader returned here supplies every value for the UPDATE statements built below.
            Rs = db.ExecuteSql2(SqlWk, -1)

            ' With no rows, no UPDATE is issued and the method still reports success.
            If Rs.HasRows Then

                ' Each iteration handles exactly one joined row and ends by executing its own
                ' UPDATE.
                Do While Rs.Read()

                    ' The SET list opens by assigning NENDO its own value. That makes a valid
                    ' first assignment, so every column clause below can start with a comma
                    ' whichever DIV branch runs.
                    Dim wSql As String = "UPDATE JISYFINP3 SET "
                    wSql += " NENDO =  " & "'" + Rs("tb1_NENDO").ToString.Replace("'", "''") + "'"

                    '計　予定額Ⅰ　所属
                    If Rs("tb2_DIV") = 19 Then
                        ' Each group of nine tests below assigns one column whose last two digits
                        ' come from DIV. For example, DIV 21 passes only the third test of every
                        ' group and sets J301003, J301103, J301203, J301303, J301403, J301503,
                        ' J301703, J301803 and J301903. Only J0010 is written as a quoted string,
                        ' so a null here becomes an empty quoted string, not NULL.
                        wSql += ",J301001 =  " & "'" + Rs("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    '計　予定額Ⅱ　所属
                    If Rs("tb2_DIV") = 20 Then
                        wSql += ",J301002 =  " & "'" + Rs("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    '計　予定額Ⅲ　所属
                    If Rs("tb2_DIV") = 21 Then
                        wSql += ",J301003 =  " & "'" + Rs("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    '計　予定額Ⅳ　所属
                    If Rs("tb2_DIV") = 22 Then
                        wSql += ",J301004 =  " & "'" + Rs("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    '計　予定額Ⅴ　所属
                    If Rs("tb2_DIV") = 23 Then
                        wSql += ",J301005 =  " & "'" + Rs("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    '計　予定額Ⅵ　所属
                    If Rs("tb2_DIV") = 24 Then
                        wSql += ",J301006 =  " & "'" + Rs("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    '計　予定額Ⅶ　所属
                    If Rs("tb2_DIV") = 25 Then
                        wSql += ",J301007 =  " & "'" + Rs("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    '計　予定額Ⅷ　所属
                    If Rs("tb2_DIV") = 26 Then
                        wSql += ",J301008 =  " & "'" + Rs("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    '計　予定額Ⅸ　所属
                    If Rs("tb2_DIV") = 27 Then
                        wSql += ",J301009 =  " & "'" + Rs("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' nullPos marks where the unquoted assignments begin. The NULL pass below
                    ' scans only from this point, so the quoted J0010 text is never rewritten even
                    ' if it happens to contain an equals sign and spaces followed by a comma.
                    Dim nullPos As Integer = wSql.Length
                    '計　データⅠ　所属
                    If Rs("tb2_DIV") = 19 Then
                        ' J0011 to J0019 are appended as bare text, unlike J0010. A null leaves
                        ' nothing after the equals sign and is written as NULL below.
                        wSql += ",J301101 =  " & Rs("tb2_J0011").ToString
                    End If

                    '計　データⅡ　所属
                    If Rs("tb2_DIV") = 20 Then
                        wSql += ",J301102 =  " & Rs("tb2_J0011").ToString
                    End If

                    '計　データⅢ　所属
                    If Rs("tb2_DIV") = 21 Then
                        wSql += ",J301103 =  " & Rs("tb2_J0011").ToString
                    End If

                    '計　データⅣ　所属
                    If Rs("tb2_DIV") = 22 Then
                        wSql += ",J301104 =  " & Rs("tb2_J0011").ToString
                    End If

                    '計　データⅤ　所属
                    If Rs("tb2_DIV") = 23 Then
                        wSql += ",J301105 =  " & Rs("tb2_J0011").ToString
                    End If

                    '計　データⅥ　所属
                    If Rs("tb2_DIV") = 24 Then
                        wSql += ",J301106 =  " & Rs("tb2_J0011").ToString
                    End If

                    '計　データⅦ　所属
                    If Rs("tb2_DIV") = 25 Then
                        wSql += ",J301107 =  " & Rs("tb2_J0011").ToString
                    End If

                    '計　データⅧ　所属
                    If Rs("tb2_DIV") = 26 Then
                        wSql += ",J301108 =  " & Rs("tb2_J0011").ToString
                    End If

                    '計　データⅨ　所属
                    If Rs("tb2_DIV") = 27 Then
                        wSql += ",J301109 =  " & Rs("tb2_J0011").ToString
                    End If

                    '計　予定額Ⅰ　局
                    If Rs("tb2_DIV") = 19 Then
                        ' The source-to-target pattern holds for every group: source column J001k
                        ' feeds target J301k followed by the DIV-derived suffix. Here J0012 goes
                        ' to J3012nn, then J0013 to J3013nn, and so on.
                        wSql += ",J301201 =  " & Rs("tb2_J0012").ToString
                    End If

                    '計　予定額Ⅱ　局
                    If Rs("tb2_DIV") = 20 Then
                        wSql += ",J301202 =  " & Rs("tb2_J0012").ToString
                    End If

                    '計　予定額Ⅲ　局
                    If Rs("tb2_DIV") = 21 Then
                        wSql += ",J301203 =  " & Rs("tb2_J0012").ToString
                    End If

                    '計　予定額Ⅳ　局
                    If Rs("tb2_DIV") = 22 Then
                        wSql += ",J301204 =  " & Rs("tb2_J0012").ToString
                    End If

                    '計　予定額Ⅴ　局
                    If Rs("tb2_DIV") = 23 Then
                        wSql += ",J301205 =  " & Rs("tb2_J0012").ToString
                    End If

                    '計　予定額Ⅵ　局
                    If Rs("tb2_DIV") = 24 Then
                        wSql += ",J301206 =  " & Rs("tb2_J0012").ToString
                    End If

                    '計　予定額Ⅶ　局
                    If Rs("tb2_DIV") = 25 Then
                        wSql += ",J301207 =  " & Rs("tb2_J0012").ToString
                    End If

                    '計　予定額Ⅷ　局
                    If Rs("tb2_DIV") = 26 Then
                        wSql += ",J301208 =  " & Rs("tb2_J0012").ToString
                    End If

                    '計　予定額Ⅸ　局
                    If Rs("tb2_DIV") = 27 Then
                        wSql += ",J301209 =  " & Rs("tb2_J0012").ToString
                    End If

                    '計　予定額Ⅰ　国
                    If Rs("tb2_DIV") = 19 Then
                        ' J0013 feeds the J3013nn column for the same DIV suffix.
                        wSql += ",J301301 =  " & Rs("tb2_J0013").ToString
                    End If

                    '計　予定額Ⅱ　国
                    If Rs("tb2_DIV") = 20 Then
                        wSql += ",J301302 =  " & Rs("tb2_J0013").ToString
                    End If

                    '計　予定額Ⅲ　国
                    If Rs("tb2_DIV") = 21 Then
                        wSql += ",J301303 =  " & Rs("tb2_J0013").ToString
                    End If

                    '計　予定額Ⅳ　国
                    If Rs("tb2_DIV") = 22 Then
                        wSql += ",J301304 =  " & Rs("tb2_J0013").ToString
                    End If

                    '計　予定額Ⅴ　国
                    If Rs("tb2_DIV") = 23 Then
                        wSql += ",J301305 =  " & Rs("tb2_J0013").ToString
                    End If

                    '計　予定額Ⅵ　国
                    If Rs("tb2_DIV") = 24 Then
                        wSql += ",J301306 =  " & Rs("tb2_J0013").ToString
                    End If

                    '計　予定額Ⅶ　国
                    If Rs("tb2_DIV") = 25 Then
                        wSql += ",J301307 =  " & Rs("tb2_J0013").ToString
                    End If

                    '計　予定額Ⅷ　国
                    If Rs("tb2_DIV") = 26 Then
                        wSql += ",J301308 =  " & Rs("tb2_J0013").ToString
                    End If

                    '計　予定額Ⅸ　国
                    If Rs("tb2_DIV") = 27 Then
                        wSql += ",J301309 =  " & Rs("tb2_J0013").ToString
                    End If

                    '計　データⅠ　局
                    If Rs("tb2_DIV") = 19 Then
                        ' J0014 feeds the J3014nn column for the same DIV suffix.
                        wSql += ",J301401 =  " & Rs("tb2_J0014").ToString
                    End If

                    '計　データⅡ　局
                    If Rs("tb2_DIV") = 20 Then
                        wSql += ",J301402 =  " & Rs("tb2_J0014").ToString
                    End If

                    '計　データⅢ　局
                    If Rs("tb2_DIV") = 21 Then
                        wSql += ",J301403 =  " & Rs("tb2_J0014").ToString
                    End If

                    '計　データⅣ　局
                    If Rs("tb2_DIV") = 22 Then
                        wSql += ",J301404 =  " & Rs("tb2_J0014").ToString
                    End If

                    '計　データⅤ　局
                    If Rs("tb2_DIV") = 23 Then
                        wSql += ",J301405 =  " & Rs("tb2_J0014").ToString
                    End If

                    '計　データⅥ　局
                    If Rs("tb2_DIV") = 24 Then
                        wSql += ",J301406 =  " & Rs("tb2_J0014").ToString
                    End If

                    '計　データⅦ　局
                    If Rs("tb2_DIV") = 25 Then
                        wSql += ",J301407 =  " & Rs("tb2_J0014").ToString
                    End If

                    '計　データⅧ　局
                    If Rs("tb2_DIV") = 26 Then
                        wSql += ",J301408 =  " & Rs("tb2_J0014").ToString
                    End If

                    '計　データⅨ　局
                    If Rs("tb2_DIV") = 27 Then
                        wSql += ",J301409 =  " & Rs("tb2_J0014").ToString
                    End If

                    '計　データⅠ　国
                    If Rs("tb2_DIV") = 19 Then
                        ' J0015 feeds the J3015nn column; after this group the pattern jumps to
                        ' J0017, and no J3016nn column is assigned.
                        wSql += ",J301501 =  " & Rs("tb2_J0015").ToString
                    End If

                    '計　データⅡ　国
                    If Rs("tb2_DIV") = 20 Then
                        wSql += ",J301502 =  " & Rs("tb2_J0015").ToString
                    End If

                    '計　データⅢ　国
                    If Rs("tb2_DIV") = 21 Then
                        wSql += ",J301503 =  " & Rs("tb2_J0015").ToString
                    End If

                    '計　データⅣ　国
                    If Rs("tb2_DIV") = 22 Then
                        wSql += ",J301504 =  " & Rs("tb2_J0015").ToString
                    End If

                    '計　データⅤ　国
                    If Rs("tb2_DIV") = 23 Then
                        wSql += ",J301505 =  " & Rs("tb2_J0015").ToString
                    End If

                    '計　データⅥ　国
                    If Rs("tb2_DIV") = 24 Then
                        wSql += ",J301506 =  " & Rs("tb2_J0015").ToString
                    End If

                    '計　データⅦ　国
                    If Rs("tb2_DIV") = 25 Then
                        wSql += ",J301507 =  " & Rs("tb2_J0015").ToString
                    End If

                    '計　データⅧ　国
                    If Rs("tb2_DIV") = 26 Then
                        wSql += ",J301508 =  " & Rs("tb2_J0015").ToString
                    End If

                    '計　データⅨ　国
                    If Rs("tb2_DIV") = 27 Then
                        wSql += ",J301509 =  " & Rs("tb2_J0015").ToString
                    End If

                    '廃止　データⅠ　所属
                    If Rs("tb2_DIV") = 19 Then
                        ' J0017 feeds the J3017nn column for the same DIV suffix.
                        wSql += ",J301701 =  " & Rs("tb2_J0017").ToString
                    End If
                    '廃止　データⅡ　所属
                    If Rs("tb2_DIV") = 20 Then
                        wSql += ",J301702 =  " & Rs("tb2_J0017").ToString
                    End If
                    '廃止　データⅢ　所属
                    If Rs("tb2_DIV") = 21 Then
                        wSql += ",J301703 =  " & Rs("tb2_J0017").ToString
                    End If
                    '廃止　データⅣ　所属
                    If Rs("tb2_DIV") = 22 Then
                        wSql += ",J301704 =  " & Rs("tb2_J0017").ToString
                    End If
                    '廃止　データⅤ　所属
                    If Rs("tb2_DIV") = 23 Then
                        wSql += ",J301705 =  " & Rs("tb2_J0017").ToString
                    End If
                    '廃止　データⅥ　所属
                    If Rs("tb2_DIV") = 24 Then
                        wSql += ",J301706 =  " & Rs("tb2_J0017").ToString
                    End If
                    '廃止　データⅦ　所属
                    If Rs("tb2_DIV") = 25 Then
                        wSql += ",J301707 =  " & Rs("tb2_J0017").ToString
                    End If
                    '廃止　データⅧ　所属
                    If Rs("tb2_DIV") = 26 Then
                        wSql += ",J301708 =  " & Rs("tb2_J0017").ToString
                    End If
                    '廃止　データⅨ　所属
                    If Rs("tb2_DIV") = 27 Then
                        wSql += ",J301709 =  " & Rs("tb2_J0017").ToString
                    End If

                    '廃止　データⅠ　国
                    If Rs("tb2_DIV") = 19 Then
                        ' J0018 feeds the J3018nn column for the same DIV suffix.
                        wSql += ",J301801 =  " & Rs("tb2_J0018").ToString
                    End If
                    '廃止　データⅡ　国
                    If Rs("tb2_DIV") = 20 Then
                        wSql += ",J301802 =  " & Rs("tb2_J0018").ToString
                    End If
                    '廃止　データⅢ　国
                    If Rs("tb2_DIV") = 21 Then
                        wSql += ",J301803 =  " & Rs("tb2_J0018").ToString
                    End If
                    '廃止　データⅣ　国
                    If Rs("tb2_DIV") = 22 Then
                        wSql += ",J301804 =  " & Rs("tb2_J0018").ToString
                    End If
                    '廃止　データⅤ　国
                    If Rs("tb2_DIV") = 23 Then
                        wSql += ",J301805 =  " & Rs("tb2_J0018").ToString
                    End If
                    '廃止　データⅥ　国
                    If Rs("tb2_DIV") = 24 Then
                        wSql += ",J301806 =  " & Rs("tb2_J0018").ToString
                    End If
                    '廃止　データⅦ　国
                    If Rs("tb2_DIV") = 25 Then
                        wSql += ",J301807 =  " & Rs("tb2_J0018").ToString
                    End If
                    '廃止　データⅧ　国
                    If Rs("tb2_DIV") = 26 Then
                        wSql += ",J301808 =  " & Rs("tb2_J0018").ToString
                    End If
                    '廃止　データⅨ　国
                    If Rs("tb2_DIV") = 27 Then
                        wSql += ",J301809 =  " & Rs("tb2_J0018").ToString
                    End If

                    '廃止　データⅠ　その他
                    If Rs("tb2_DIV") = 19 Then
                        ' J0019 feeds the J3019nn column for the same DIV suffix.
                        wSql += ",J301901 =  " & Rs("tb2_J0019").ToString
                    End If
                    '廃止　データⅡ　その他
                    If Rs("tb2_DIV") = 20 Then
                        wSql += ",J301902 =  " & Rs("tb2_J0019").ToString
                    End If
                    '廃止　データⅢ　その他
                    If Rs("tb2_DIV") = 21 Then
                        wSql += ",J301903 =  " & Rs("tb2_J0019").ToString
                    End If
                    '廃止　データⅣ　その他
                    If Rs("tb2_DIV") = 22 Then
                        wSql += ",J301904 =  " & Rs("tb2_J0019").ToString
                    End If
                    '廃止　データⅤ　その他
                    If Rs("tb2_DIV") = 23 Then
                        wSql += ",J301905 =  " & Rs("tb2_J0019").ToString
                    End If
                    '廃止　データⅥ　その他
                    If Rs("tb2_DIV") = 24 Then
                        wSql += ",J301906 =  " & Rs("tb2_J0019").ToString
                    End If
                    '廃止　データⅦ　その他
                    If Rs("tb2_DIV") = 25 Then
                        wSql += ",J301907 =  " & Rs("tb2_J0019").ToString
                    End If
                    '廃止　データⅧ　その他
                    If Rs("tb2_DIV") = 26 Then
                        wSql += ",J301908 =  " & Rs("tb2_J0019").ToString
                    End If
                    '廃止　データⅨ　その他
                    If Rs("tb2_DIV") = 27 Then
                        ' This is the last possible assignment. If J0019 is null, the string ends
                        ' in the equals sign and two spaces, and the regex's end-of-string
                        ' lookahead turns that into NULL.
                        wSql += ",J301909 =  " & Rs("tb2_J0019").ToString
                    End If


                    ' A numeric assignment left with no value is written as NULL.
                    wSql = wSql.Substring(0, nullPos) & System.Text.RegularExpressions.Regex.Replace(wSql.Substring(nullPos), "=  (?=,|$)", "=  NULL")
                    ' The WHERE clause is added only after the NULL pass. If it were appended
                    ' first, an empty last value would be followed by " where", which is neither a
                    ' comma nor the end of the string, and would be left without a value. For
                    ' example, a DIV 19 row with null J0011 and J0012 of 7 goes from ",J301101 =
                    ' ,J301201 =  7" to ",J301101 =  NULL,J301201 =  7". NENDO is quoted while TCD
                    ' and HCD are unquoted, all taken from this row's tb1 columns.
                    wSql += " where NENDO = '" & Rs("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & Rs("tb1_TCD") & " and HCD = " & Rs("tb1_HCD") & ";"


                    ' Each UPDATE runs as soon as it is built, while the reader is still on its
                    ' row. No transaction is opened in this method, so an exception here stops the
                    ' loop with the updates for earlier rows already executed.
                    db.ExecuteSql(wSql, -1)
                Loop
            End If
            ' Reached after the loop ends normally or when HasRows is False.
            pFlg = True
        Catch ex As Exception
            ' Rethrows with the method name prefixed to the message and the original exception
            ' kept as InnerException, so callers can tell which step failed and still reach the
            ' underlying error.
            Throw New Exception("J07032FS7 " & ex.Message, ex)
        Finally
            ' Runs on both the success and failure paths. The Nothing check covers ExecuteSql2
            ' throwing before Rs was ever assigned.
            If Rs IsNot Nothing Then
                Rs.Dispose()
            End If
        End Try

        ' Only reached when no exception escaped the Try, so the value returned here is True.
        Return pFlg
    End Function


End Class

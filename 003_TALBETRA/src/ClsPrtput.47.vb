' Copies per-division values from JISY08F21D rows into matching JISYFINP1 rows, for the NENDO held
' in gﾈﾝﾄﾞ and the TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One joined SELECT is read through the
' OdbcDataReader returned by db.ExecuteSql2. For each row, an UPDATE string is built and sent
' through db.ExecuteSql while that reader is still open. The row's DIV picks which column slot, 01
' to 09, receives its ten source values, so a key with several DIV rows gets several updates, each
' filling a different slot. Errors are rethrown with the function name prefixed, and the reader is
' disposed on every exit.
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsPrtput

#Region " 印刷ﾌﾟﾛｸﾞﾗﾑ(一般)追加 "

    ''' <summary>
    ''' Returns True once every joined row has been written. It never returns False, because the
    ''' only other exit is a thrown exception, so callers must catch rather than test the result. It
    ''' takes no parameters: the filter comes from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the connection comes
    ''' from db, so all three must be ready before the call.
    ''' </summary>
    Function J07023FS5() As Boolean
        ' Declared outside the Try and set to Nothing so that the Finally block can test and
        ' dispose it even when ExecuteSql2 throws before assigning it.
        Dim dtPrtput As OdbcDataReader = Nothing        '印刷処理ﾃﾞｰﾀｾｯﾄ
        Dim SqlStr As String
        ' Holds the UPDATE text for the current row and is reassigned at the start of each loop
        ' pass, so no text carries over from one row to the next.
        Dim tmp As String
        J07023FS5 = False

        '要素の取得・・・

        SqlStr = "select "
        ' Every column is aliased with a table prefix because both tables have NENDO, TCD and HCD.
        ' The reader lookups in the loop use these aliases, so renaming one here needs the same
        ' change below.
        SqlStr = SqlStr & " tb1.NENDO as tb1_NENDO"
        SqlStr = SqlStr & ",tb1.TCD as tb1_TCD"
        SqlStr = SqlStr & ",tb1.HCD as tb1_HCD"

        ' The tb1 list runs through the groups J1010 to J1019, each with suffixes 01 to 15. The
        ' UPDATE below writes only suffixes 01 to 09, because the WHERE clause limits DIV to 1
        ' through 9.
        SqlStr = SqlStr & ",tb1.J101001 as tb1_J101001"
        SqlStr = SqlStr & ",tb1.J101002 as tb1_J101002"
        SqlStr = SqlStr & ",tb1.J101003 as tb1_J101003"
        SqlStr = SqlStr & ",tb1.J101004 as tb1_J101004"
        SqlStr = SqlStr & ",tb1.J101005 as tb1_J101005"
        SqlStr = SqlStr & ",tb1.J101006 as tb1_J101006"
        SqlStr = SqlStr & ",tb1.J101007 as tb1_J101007"
        SqlStr = SqlStr & ",tb1.J101008 as tb1_J101008"
        SqlStr = SqlStr & ",tb1.J101009 as tb1_J101009"
        SqlStr = SqlStr & ",tb1.J101010 as tb1_J101010"
        SqlStr = SqlStr & ",tb1.J101011 as tb1_J101011"
        SqlStr = SqlStr & ",tb1.J101012 as tb1_J101012"
        SqlStr = SqlStr & ",tb1.J101013 as tb1_J101013"
        SqlStr = SqlStr & ",tb1.J101014 as tb1_J101014"
        SqlStr = SqlStr & ",tb1.J101015 as tb1_J101015"
        SqlStr = SqlStr & ",tb1.J101101 as tb1_J101101"
        SqlStr = SqlStr & ",tb1.J101102 as tb1_J101102"
        SqlStr = SqlStr & ",tb1.J101103 as tb1_J101103"
        SqlStr = SqlStr & ",tb1.J101104 as tb1_J101104"
        SqlStr = SqlStr & ",tb1.J101105 as tb1_J101105"
        SqlStr = SqlStr & ",tb1.J101106 as tb1_J101106"
        SqlStr = SqlStr & ",tb1.J101107 as tb1_J101107"
        SqlStr = SqlStr & ",tb1.J101108 as tb1_J101108"
        SqlStr = SqlStr & ",tb1.J101109 as tb1_J101109"
        SqlStr = SqlStr & ",tb1.J101110 as tb1_J101110"
        SqlStr = SqlStr & ",tb1.J101111 as tb1_J101111"
        SqlStr = SqlStr & ",tb1.J101112 as tb1_J101112"
        SqlStr = SqlStr & ",tb1.J101113 as tb1_J101113"
        SqlStr = SqlStr & ",tb1.J101114 as tb1_J101114"
        SqlStr = SqlStr & ",tb1.J101115 as tb1_J101115"
        SqlStr = SqlStr & ",tb1.J101201 as tb1_J101201"
        SqlStr = SqlStr & ",tb1.J101202 as tb1_J101202"
        SqlStr = SqlStr & ",tb1.J101203 as tb1_J101203"
        SqlStr = SqlStr & ",tb1.J101204 as tb1_J101204"
        SqlStr = SqlStr & ",tb1.J101205 as tb1_J101205"
        SqlStr = SqlStr & ",tb1.J101206 as tb1_J101206"
        SqlStr = SqlStr & ",tb1.J101207 as tb1_J101207"
        SqlStr = SqlStr & ",tb1.J101208 as tb1_J101208"
        SqlStr = SqlStr & ",tb1.J101209 as tb1_J101209"
        SqlStr = SqlStr & ",tb1.J101210 as tb1_J101210"
        SqlStr = SqlStr & ",tb1.J101211 as tb1_J101211"
        SqlStr = SqlStr & ",tb1.J101212 as tb1_J101212"
        SqlStr = SqlStr & ",tb1.J101213 as tb1_J101213"
        SqlStr = SqlStr & ",tb1.J101214 as tb1_J101214"
        SqlStr = SqlStr & ",tb1.J101215 as tb1_J101215"
        SqlStr = SqlStr & ",tb1.J101301 as tb1_J101301"
        SqlStr = SqlStr & ",tb1.J101302 as tb1_J101302"
        SqlStr = SqlStr & ",tb1.J101303 as tb1_J101303"
        SqlStr = SqlStr & ",tb1.J101304 as tb1_J101304"
        SqlStr = SqlStr & ",tb1.J101305 as tb1_J101305"
        SqlStr = SqlStr & ",tb1.J101306 as tb1_J101306"
        SqlStr = SqlStr & ",tb1.J101307 as tb1_J101307"
        SqlStr = SqlStr & ",tb1.J101308 as tb1_J101308"
        SqlStr = SqlStr & ",tb1.J101309 as tb1_J101309"
        SqlStr = SqlStr & ",tb1.J101310 as tb1_J101310"
        SqlStr = SqlStr & ",tb1.J101311 as tb1_J101311"
        SqlStr = SqlStr & ",tb1.J101312 as tb1_J101312"
        SqlStr = SqlStr & ",tb1.J101313 as tb1_J101313"
        SqlStr = SqlStr & ",tb1.J101314 as tb1_J101314"
        SqlStr = SqlStr & ",tb1.J101315 as tb1_J101315"
        SqlStr = SqlStr & ",tb1.J101401 as tb1_J101401"
        SqlStr = SqlStr & ",tb1.J101402 as tb1_J101402"
        SqlStr = SqlStr & ",tb1.J101403 as tb1_J101403"
        SqlStr = SqlStr & ",tb1.J101404 as tb1_J101404"
        SqlStr = SqlStr & ",tb1.J101405 as tb1_J101405"
        SqlStr = SqlStr & ",tb1.J101406 as tb1_J101406"
        SqlStr = SqlStr & ",tb1.J101407 as tb1_J101407"
        SqlStr = SqlStr & ",tb1.J101408 as tb1_J101408"
        SqlStr = SqlStr & ",tb1.J101409 as tb1_J101409"
        SqlStr = SqlStr & ",tb1.J101410 as tb1_J101410"
        SqlStr = SqlStr & ",tb1.J101411 as tb1_J101411"
        SqlStr = SqlStr & ",tb1.J101412 as tb1_J101412"
        SqlStr = SqlStr & ",tb1.J101413 as tb1_J101413"
        SqlStr = SqlStr & ",tb1.J101414 as tb1_J101414"
        SqlStr = SqlStr & ",tb1.J101415 as tb1_J101415"
        SqlStr = SqlStr & ",tb1.J101501 as tb1_J101501"
        SqlStr = SqlStr & ",tb1.J101502 as tb1_J101502"
        SqlStr = SqlStr & ",tb1.J101503 as tb1_J101503"
        SqlStr = SqlStr & ",tb1.J101504 as tb1_J101504"
        SqlStr = SqlStr & ",tb1.J101505 as tb1_J101505"
        SqlStr = SqlStr & ",tb1.J101506 as tb1_J101506"
        SqlStr = SqlStr & ",tb1.J101507 as tb1_J101507"
        SqlStr = SqlStr & ",tb1.J101508 as tb1_J101508"
        SqlStr = SqlStr & ",tb1.J101509 as tb1_J101509"
        SqlStr = SqlStr & ",tb1.J101510 as tb1_J101510"
        SqlStr = SqlStr & ",tb1.J101511 as tb1_J101511"
        SqlStr = SqlStr & ",tb1.J101512 as tb1_J101512"
        SqlStr = SqlStr & ",tb1.J101513 as tb1_J101513"
        SqlStr = SqlStr & ",tb1.J101514 as tb1_J101514"
        SqlStr = SqlStr & ",tb1.J101515 as tb1_J101515"
        SqlStr = SqlStr & ",tb1.J101601 as tb1_J101601"
        SqlStr = SqlStr & ",tb1.J101602 as tb1_J101602"
        SqlStr = SqlStr & ",tb1.J101603 as tb1_J101603"
        SqlStr = SqlStr & ",tb1.J101604 as tb1_J101604"
        SqlStr = SqlStr & ",tb1.J101605 as tb1_J101605"
        SqlStr = SqlStr & ",tb1.J101606 as tb1_J101606"
        SqlStr = SqlStr & ",tb1.J101607 as tb1_J101607"
        SqlStr = SqlStr & ",tb1.J101608 as tb1_J101608"
        SqlStr = SqlStr & ",tb1.J101609 as tb1_J101609"
        SqlStr = SqlStr & ",tb1.J101610 as tb1_J101610"
        SqlStr = SqlStr & ",tb1.J101611 as tb1_J101611"
        SqlStr = SqlStr & ",tb1.J101612 as tb1_J101612"
        SqlStr = SqlStr & ",tb1.J101613 as tb1_J101613"
        SqlStr = SqlStr & ",tb1.J101614 as tb1_J101614"
        SqlStr = SqlStr & ",tb1.J101615 as tb1_J101615"
        SqlStr = SqlStr & ",tb1.J101701 as tb1_J101701"
        SqlStr = SqlStr & ",tb1.J101702 as tb1_J101702"
        SqlStr = SqlStr & ",tb1.J101703 as tb1_J101703"
        SqlStr = SqlStr & ",tb1.J101704 as tb1_J101704"
        SqlStr = SqlStr & ",tb1.J101705 as tb1_J101705"
        SqlStr = SqlStr & ",tb1.J101706 as tb1_J101706"
        SqlStr = SqlStr & ",tb1.J101707 as tb1_J101707"
        SqlStr = SqlStr & ",tb1.J101708 as tb1_J101708"
        SqlStr = SqlStr & ",tb1.J101709 as tb1_J101709"
        SqlStr = SqlStr & ",tb1.J101710 as tb1_J101710"
        SqlStr = SqlStr & ",tb1.J101711 as tb1_J101711"
        SqlStr = SqlStr & ",tb1.J101712 as tb1_J101712"
        SqlStr = SqlStr & ",tb1.J101713 as tb1_J101713"
        SqlStr = SqlStr & ",tb1.J101714 as tb1_J101714"
        SqlStr = SqlStr & ",tb1.J101715 as tb1_J101715"
        SqlStr = SqlStr & ",tb1.J101801 as tb1_J101801"
        SqlStr = SqlStr & ",tb1.J101802 as tb1_J101802"
        SqlStr = SqlStr & ",tb1.J101803 as tb1_J101803"
        SqlStr = SqlStr & ",tb1.J101804 as tb1_J101804"
        SqlStr = SqlStr & ",tb1.J101805 as tb1_J101805"
        SqlStr = SqlStr & ",tb1.J101806 as tb1_J101806"
        SqlStr = SqlStr & ",tb1.J101807 as tb1_J101807"
        SqlStr = SqlStr & ",tb1.J101808 as tb1_J101808"
        SqlStr = SqlStr & ",tb1.J101809 as tb1_J101809"
        SqlStr = SqlStr & ",tb1.J101810 as tb1_J101810"
        SqlStr = SqlStr & ",tb1.J101811 as tb1_J101811"
        SqlStr = SqlStr & ",tb1.J101812 as tb1_J101812"
        SqlStr = SqlStr & ",tb1.J101813 as tb1_J101813"
        SqlStr = SqlStr & ",tb1.J101814 as tb1_J101814"
        SqlStr = SqlStr & ",tb1.J101815 as tb1_J101815"
        SqlStr = SqlStr & ",tb1.J101901 as tb1_J101901"
        SqlStr = SqlStr & ",tb1.J101902 as tb1_J101902"
        SqlStr = SqlStr & ",tb1.J101903 as tb1_J101903"
        SqlStr = SqlStr & ",tb1.J101904 as tb1_J101904"
        SqlStr = SqlStr & ",tb1.J101905 as tb1_J101905"
        SqlStr = SqlStr & ",tb1.J101906 as tb1_J101906"
        SqlStr = SqlStr & ",tb1.J101907 as tb1_J101907"
        SqlStr = SqlStr & ",tb1.J101908 as tb1_J101908"
        SqlStr = SqlStr & ",tb1.J101909 as tb1_J101909"
        SqlStr = SqlStr & ",tb1.J101910 as tb1_J101910"
        SqlStr = SqlStr & ",tb1.J101911 as tb1_J101911"
        SqlStr = SqlStr & ",tb1.J101912 as tb1_J101912"
        SqlStr = SqlStr & ",tb1.J101913 as tb1_J101913"
        SqlStr = SqlStr & ",tb1.J101914 as tb1_J101914"
        SqlStr = SqlStr & ",tb1.J101915 as tb1_J101915"

        ' These eleven tb2 columns are the only source of the values written back. A new source
        ' column listed here has no effect unless a matching group of assignments is also added in
        ' the loop.
        SqlStr = SqlStr & ",tb2.DIV as tb2_DIV"
        SqlStr = SqlStr & ",tb2.J0010 as tb2_J0010"
        SqlStr = SqlStr & ",tb2.J0011 as tb2_J0011"
        SqlStr = SqlStr & ",tb2.J0012 as tb2_J0012"
        SqlStr = SqlStr & ",tb2.J0013 as tb2_J0013"
        SqlStr = SqlStr & ",tb2.J0014 as tb2_J0014"
        SqlStr = SqlStr & ",tb2.J0015 as tb2_J0015"
        SqlStr = SqlStr & ",tb2.J0016 as tb2_J0016"
        SqlStr = SqlStr & ",tb2.J0017 as tb2_J0017"
        SqlStr = SqlStr & ",tb2.J0018 as tb2_J0018"
        SqlStr = SqlStr & ",tb2.J0019 as tb2_J0019"

        SqlStr = SqlStr & " from JISYFINP1 as tb1"
        ' The inner join drops any tb1 row that has no tb2 match on all three key columns, so such
        ' rows are left unchanged. A tb1 row matched by both a DIV 1 row and a DIV 4 row comes
        ' back twice and receives two separate updates, one for each slot.
        SqlStr = SqlStr & " inner join JISY08F21D as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN also excludes a NULL DIV, so every row read has a DIV from 1 to 9 and exactly
        ' one line in each group below applies to it.
        SqlStr = SqlStr & " where tb2.DIV between 1 and 9"
        ' NENDO is compared as a quoted literal with any single quote doubled. TCD is appended
        ' bare from ToString, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must render as a plain number. Sorting by DIV
        ' makes the updates run in slot order within this result.
        SqlStr = SqlStr & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The reader stays open for the whole loop, and each db.ExecuteSql call below runs
            ' while the reader is still positioned on its current row.
            dtPrtput = db.ExecuteSql2(SqlStr, -1)
            ' When nothing matches, the loop is skipped and the function still returns True,
            ' having changed nothing.
            If dtPrtput.HasRows Then
                ' Each reader row carries exactly one DIV, so in each of the nine groups below
                ' only one line fires, and the UPDATE sets nine columns besides NENDO. The target
                ' name is J10, then the last digit of the source column, then DIV as two digits.
                ' For DIV 3, J0010 goes to J101003, J0011 to J101103 and J0019 to J101903. Only
                ' J0010 is wrapped in quotes. J0011 to J0019 are appended bare, so each must
                ' render as a numeric literal. A DBNull gives an empty string from ToString(),
                ' and that assignment is given NULL before the WHERE clause is added.
                While dtPrtput.Read()

                    '前処理の作成
                    tmp = "UPDATE JISYFINP1 SET "
                    ' NENDO is set to the value it already holds so that the SET list starts with
                    ' a valid assignment and every later assignment can begin with a comma.
                    tmp += " NENDO =  " & "'" + dtPrtput("tb1_NENDO") + "'"

                    'まずは金額関連
                    If dtPrtput("tb2_DIV") = 1 Then tmp += ",J101001 =  " & "'" + dtPrtput("tb2_J0010").ToString.Replace("'", "''") + "'"
                    ' Because this value sits inside quotes, a DBNull here produces the empty
                    ' literal '' and stays that way, since the NULL substitution only looks at
                    ' text added after nullPos.
                    If dtPrtput("tb2_DIV") = 2 Then tmp += ",J101002 =  " & "'" + dtPrtput("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dtPrtput("tb2_DIV") = 3 Then tmp += ",J101003 =  " & "'" + dtPrtput("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dtPrtput("tb2_DIV") = 4 Then tmp += ",J101004 =  " & "'" + dtPrtput("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dtPrtput("tb2_DIV") = 5 Then tmp += ",J101005 =  " & "'" + dtPrtput("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dtPrtput("tb2_DIV") = 6 Then tmp += ",J101006 =  " & "'" + dtPrtput("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dtPrtput("tb2_DIV") = 7 Then tmp += ",J101007 =  " & "'" + dtPrtput("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dtPrtput("tb2_DIV") = 8 Then tmp += ",J101008 =  " & "'" + dtPrtput("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dtPrtput("tb2_DIV") = 9 Then tmp += ",J101009 =  " & "'" + dtPrtput("tb2_J0010").ToString.Replace("'", "''") + "'"
                    ' nullPos marks the end of the quoted J0010 assignment, and the NULL
                    ' replacement at the end of the loop works only on the text after it. For DIV
                    ' 3 it is the length of the text ending in ",J101003 =  '…'".
                    Dim nullPos As Integer = tmp.Length
                    '次は数量関連
                    If dtPrtput("tb2_DIV") = 1 Then tmp += ",J101101 =  " & dtPrtput("tb2_J0011").ToString()
                    ' Each assignment uses exactly an equals sign followed by two spaces. The NULL
                    ' replacement matches that spacing, so changing it in any group would leave an
                    ' empty value in the statement as invalid SQL.
                    If dtPrtput("tb2_DIV") = 2 Then tmp += ",J101102 =  " & dtPrtput("tb2_J0011").ToString()
                    If dtPrtput("tb2_DIV") = 3 Then tmp += ",J101103 =  " & dtPrtput("tb2_J0011").ToString()
                    If dtPrtput("tb2_DIV") = 4 Then tmp += ",J101104 =  " & dtPrtput("tb2_J0011").ToString()
                    If dtPrtput("tb2_DIV") = 5 Then tmp += ",J101105 =  " & dtPrtput("tb2_J0011").ToString()
                    If dtPrtput("tb2_DIV") = 6 Then tmp += ",J101106 =  " & dtPrtput("tb2_J0011").ToString()
                    If dtPrtput("tb2_DIV") = 7 Then tmp += ",J101107 =  " & dtPrtput("tb2_J0011").ToString()
                    If dtPrtput("tb2_DIV") = 8 Then tmp += ",J101108 =  " & dtPrtput("tb2_J0011").ToString()
                    If dtPrtput("tb2_DIV") = 9 Then tmp += ",J101109 =  " & dtPrtput("tb2_J0011").ToString()
                    '次は約物A
                    If dtPrtput("tb2_DIV") = 1 Then tmp += ",J101201 =  " & dtPrtput("tb2_J0012").ToString()
                    ' Each later group repeats the pattern of the J0011 group with the next source
                    ' column. Adding a slot beyond 9 would need a line in every group, including
                    ' the J0010 group, plus a wider DIV range in the SELECT's WHERE clause.
                    If dtPrtput("tb2_DIV") = 2 Then tmp += ",J101202 =  " & dtPrtput("tb2_J0012").ToString()
                    If dtPrtput("tb2_DIV") = 3 Then tmp += ",J101203 =  " & dtPrtput("tb2_J0012").ToString()
                    If dtPrtput("tb2_DIV") = 4 Then tmp += ",J101204 =  " & dtPrtput("tb2_J0012").ToString()
                    If dtPrtput("tb2_DIV") = 5 Then tmp += ",J101205 =  " & dtPrtput("tb2_J0012").ToString()
                    If dtPrtput("tb2_DIV") = 6 Then tmp += ",J101206 =  " & dtPrtput("tb2_J0012").ToString()
                    If dtPrtput("tb2_DIV") = 7 Then tmp += ",J101207 =  " & dtPrtput("tb2_J0012").ToString()
                    If dtPrtput("tb2_DIV") = 8 Then tmp += ",J101208 =  " & dtPrtput("tb2_J0012").ToString()
                    If dtPrtput("tb2_DIV") = 9 Then tmp += ",J101209 =  " & dtPrtput("tb2_J0012").ToString()
                    '次は金額関連
                    If dtPrtput("tb2_DIV") = 1 Then tmp += ",J101301 =  " & dtPrtput("tb2_J0013").ToString()
                    If dtPrtput("tb2_DIV") = 2 Then tmp += ",J101302 =  " & dtPrtput("tb2_J0013").ToString()
                    If dtPrtput("tb2_DIV") = 3 Then tmp += ",J101303 =  " & dtPrtput("tb2_J0013").ToString()
                    If dtPrtput("tb2_DIV") = 4 Then tmp += ",J101304 =  " & dtPrtput("tb2_J0013").ToString()
                    If dtPrtput("tb2_DIV") = 5 Then tmp += ",J101305 =  " & dtPrtput("tb2_J0013").ToString()
                    If dtPrtput("tb2_DIV") = 6 Then tmp += ",J101306 =  " & dtPrtput("tb2_J0013").ToString()
                    If dtPrtput("tb2_DIV") = 7 Then tmp += ",J101307 =  " & dtPrtput("tb2_J0013").ToString()
                    If dtPrtput("tb2_DIV") = 8 Then tmp += ",J101308 =  " & dtPrtput("tb2_J0013").ToString()
                    If dtPrtput("tb2_DIV") = 9 Then tmp += ",J101309 =  " & dtPrtput("tb2_J0013").ToString()
                    '次は金額関連
                    If dtPrtput("tb2_DIV") = 1 Then tmp += ",J101401 =  " & dtPrtput("tb2_J0014").ToString()
                    If dtPrtput("tb2_DIV") = 2 Then tmp += ",J101402 =  " & dtPrtput("tb2_J0014").ToString()
                    If dtPrtput("tb2_DIV") = 3 Then tmp += ",J101403 =  " & dtPrtput("tb2_J0014").ToString()
                    If dtPrtput("tb2_DIV") = 4 Then tmp += ",J101404 =  " & dtPrtput("tb2_J0014").ToString()
                    If dtPrtput("tb2_DIV") = 5 Then tmp += ",J101405 =  " & dtPrtput("tb2_J0014").ToString()
                    If dtPrtput("tb2_DIV") = 6 Then tmp += ",J101406 =  " & dtPrtput("tb2_J0014").ToString()
                    If dtPrtput("tb2_DIV") = 7 Then tmp += ",J101407 =  " & dtPrtput("tb2_J0014").ToString()
                    If dtPrtput("tb2_DIV") = 8 Then tmp += ",J101408 =  " & dtPrtput("tb2_J0014").ToString()
                    If dtPrtput("tb2_DIV") = 9 Then tmp += ",J101409 =  " & dtPrtput("tb2_J0014").ToString()
                    '次は金額関連
                    If dtPrtput("tb2_DIV") = 1 Then tmp += ",J101501 =  " & dtPrtput("tb2_J0015").ToString()
                    If dtPrtput("tb2_DIV") = 2 Then tmp += ",J101502 =  " & dtPrtput("tb2_J0015").ToString()
                    If dtPrtput("tb2_DIV") = 3 Then tmp += ",J101503 =  " & dtPrtput("tb2_J0015").ToString()
                    If dtPrtput("tb2_DIV") = 4 Then tmp += ",J101504 =  " & dtPrtput("tb2_J0015").ToString()
                    If dtPrtput("tb2_DIV") = 5 Then tmp += ",J101505 =  " & dtPrtput("tb2_J0015").ToString()
                    If dtPrtput("tb2_DIV") = 6 Then tmp += ",J101506 =  " & dtPrtput("tb2_J0015").ToString()
                    If dtPrtput("tb2_DIV") = 7 Then tmp += ",J101507 =  " & dtPrtput("tb2_J0015").ToString()
                    If dtPrtput("tb2_DIV") = 8 Then tmp += ",J101508 =  " & dtPrtput("tb2_J0015").ToString()
                    If dtPrtput("tb2_DIV") = 9 Then tmp += ",J101509 =  " & dtPrtput("tb2_J0015").ToString()
                    '次は金額関連
                    If dtPrtput("tb2_DIV") = 1 Then tmp += ",J101601 =  " & dtPrtput("tb2_J0016").ToString()
                    If dtPrtput("tb2_DIV") = 2 Then tmp += ",J101602 =  " & dtPrtput("tb2_J0016").ToString()
                    If dtPrtput("tb2_DIV") = 3 Then tmp += ",J101603 =  " & dtPrtput("tb2_J0016").ToString()
                    If dtPrtput("tb2_DIV") = 4 Then tmp += ",J101604 =  " & dtPrtput("tb2_J0016").ToString()
                    If dtPrtput("tb2_DIV") = 5 Then tmp += ",J101605 =  " & dtPrtput("tb2_J0016").ToString()
                    If dtPrtput("tb2_DIV") = 6 Then tmp += ",J101606 =  " & dtPrtput("tb2_J0016").ToString()
                    If dtPrtput("tb2_DIV") = 7 Then tmp += ",J101607 =  " & dtPrtput("tb2_J0016").ToString()
                    If dtPrtput("tb2_DIV") = 8 Then tmp += ",J101608 =  " & dtPrtput("tb2_J0016").ToString()
                    If dtPrtput("tb2_DIV") = 9 Then tmp += ",J101609 =  " & dtPrtput("tb2_J0016").ToString()
                    '次は金額関連
                    If dtPrtput("tb2_DIV") = 1 Then tmp += ",J101701 =  " & dtPrtput("tb2_J0017").ToString()
                    If dtPrtput("tb2_DIV") = 2 Then tmp += ",J101702 =  " & dtPrtput("tb2_J0017").ToString()
                    If dtPrtput("tb2_DIV") = 3 Then tmp += ",J101703 =  " & dtPrtput("tb2_J0017").ToString()
                    If dtPrtput("tb2_DIV") = 4 Then tmp += ",J101704 =  " & dtPrtput("tb2_J0017").ToString()
                    If dtPrtput("tb2_DIV") = 5 Then tmp += ",J101705 =  " & dtPrtput("tb2_J0017").ToString()
                    If dtPrtput("tb2_DIV") = 6 Then tmp += ",J101706 =  " & dtPrtput("tb2_J0017").ToString()
                    If dtPrtput("tb2_DIV") = 7 Then tmp += ",J101707 =  " & dtPrtput("tb2_J0017").ToString()
                    If dtPrtput("tb2_DIV") = 8 Then tmp += ",J101708 =  " & dtPrtput("tb2_J0017").ToString()
                    If dtPrtput("tb2_DIV") = 9 Then tmp += ",J101709 =  " & dtPrtput("tb2_J0017").ToString()
                    '次は金額関連
                    If dtPrtput("tb2_DIV") = 1 Then tmp += ",J101801 =  " & dtPrtput("tb2_J0018").ToString()
                    If dtPrtput("tb2_DIV") = 2 Then tmp += ",J101802 =  " & dtPrtput("tb2_J0018").ToString()
                    If dtPrtput("tb2_DIV") = 3 Then tmp += ",J101803 =  " & dtPrtput("tb2_J0018").ToString()
                    If dtPrtput("tb2_DIV") = 4 Then tmp += ",J101804 =  " & dtPrtput("tb2_J0018").ToString()
                    If dtPrtput("tb2_DIV") = 5 Then tmp += ",J101805 =  " & dtPrtput("tb2_J0018").ToString()
                    If dtPrtput("tb2_DIV") = 6 Then tmp += ",J101806 =  " & dtPrtput("tb2_J0018").ToString()
                    If dtPrtput("tb2_DIV") = 7 Then tmp += ",J101807 =  " & dtPrtput("tb2_J0018").ToString()
                    If dtPrtput("tb2_DIV") = 8 Then tmp += ",J101808 =  " & dtPrtput("tb2_J0018").ToString()
                    If dtPrtput("tb2_DIV") = 9 Then tmp += ",J101809 =  " & dtPrtput("tb2_J0018").ToString()
                    '次は金額関連
                    If dtPrtput("tb2_DIV") = 1 Then tmp += ",J101901 =  " & dtPrtput("tb2_J0019").ToString()
                    If dtPrtput("tb2_DIV") = 2 Then tmp += ",J101902 =  " & dtPrtput("tb2_J0019").ToString()
                    If dtPrtput("tb2_DIV") = 3 Then tmp += ",J101903 =  " & dtPrtput("tb2_J0019").ToString()
                    If dtPrtput("tb2_DIV") = 4 Then tmp += ",J101904 =  " & dtPrtput("tb2_J0019").ToString()
                    If dtPrtput("tb2_DIV") = 5 Then tmp += ",J101905 =  " & dtPrtput("tb2_J0019").ToString()
                    If dtPrtput("tb2_DIV") = 6 Then tmp += ",J101906 =  " & dtPrtput("tb2_J0019").ToString()
                    If dtPrtput("tb2_DIV") = 7 Then tmp += ",J101907 =  " & dtPrtput("tb2_J0019").ToString()
                    If dtPrtput("tb2_DIV") = 8 Then tmp += ",J101908 =  " & dtPrtput("tb2_J0019").ToString()
                    If dtPrtput("tb2_DIV") = 9 Then tmp += ",J101909 =  " & dtPrtput("tb2_J0019").ToString()

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    tmp = tmp.Substring(0, nullPos) & (tmp.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause reuses the tb1 key values from the same reader row, so the
                    ' UPDATE targets the JISYFINP1 rows sharing that NENDO, TCD and HCD. NENDO is
                    ' quoted while TCD and HCD are appended bare, so both of those must render as
                    ' numbers.
                    tmp += " where NENDO = '" & dtPrtput("tb1_NENDO") & "'" & " and TCD = " & dtPrtput("tb1_TCD") & " and HCD = " & dtPrtput("tb1_HCD") & ";"

                    ' Each row's UPDATE runs on its own as soon as it is built. An exception on
                    ' any row stops the loop, and this code does not undo the updates already run
                    ' for earlier rows.
                    db.ExecuteSql(tmp, -1)
                End While
            End If

            ' Reached only after the reader is exhausted without an exception.
            J07023FS5 = True

        Catch ex As Exception
            ' The new message starts with the function name, and the original exception is kept as
            ' the inner exception, so a caller sees both where and why the failure happened.
            Throw New Exception("J07023FS5 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure, closing the reader whether the loop finished or
            ' threw part way through.
            If dtPrtput IsNot Nothing Then dtPrtput.Dispose()
        End Try

    End Function

#End Region

End Class

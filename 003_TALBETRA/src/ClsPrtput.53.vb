' Copies per-slot detail values from JISY08F21E into the matching JISYFINP1 rows for the year
' gﾈﾝﾄﾞ and the code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07024FS5 first runs one SELECT that joins the two tables on
' NENDO, TCD and HCD and keeps only rows whose DIV is 1 to 9. It then walks the reader and sends
' one UPDATE per joined row through the class's db object. DIV picks the slot: the row's J0010 to
' J0019 values land in the JISYFINP1 columns whose last two digits equal DIV, so rows with
' different DIV values for one key fill different columns of the same target row. Empty numeric
' values are turned into NULL before the WHERE clause is attached, and any failure is rethrown
' with the method name in front of the message.
Imports System.Data.Odbc

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html


Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been processed, including when the join yields no
    ''' rows. Any error leaves through the Catch as an exception, so a caller sees either True or an
    ''' exception, never False.
    ''' </summary>
    Public Function J07024FS5() As Boolean
        'データの移行
        Dim dr As OdbcDataReader = Nothing
        J07024FS5 = False

        ' Every selected column gets a table-prefixed alias (tb1_ or tb2_), so each value is read
        ' back from the reader by an unambiguous name, as in dr("tb2_DIV").
        Dim sql As String = "select "
        sql += " tb1.NENDO as tb1_NENDO"

        ' TCD and HCD, together with NENDO, form the key that the UPDATE's WHERE clause later uses
        ' to find the target row.
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"

        ' The tb1 slot columns follow the pattern J101, then a group digit 0 to 9, then a
        ' two-digit slot. Each group lists slots 01 to 15 here, while the UPDATE below addresses
        ' slots 01 to 09 because DIV is limited to 1 to 9.
        sql += ",tb1.J101001 as tb1_J101001"
        sql += ",tb1.J101002 as tb1_J101002"
        sql += ",tb1.J101003 as tb1_J101003"
        sql += ",tb1.J101004 as tb1_J101004"
        sql += ",tb1.J101005 as tb1_J101005"
        sql += ",tb1.J101006 as tb1_J101006"
        sql += ",tb1.J101007 as tb1_J101007"
        sql += ",tb1.J101008 as tb1_J101008"
        sql += ",tb1.J101009 as tb1_J101009"
        sql += ",tb1.J101010 as tb1_J101010"
        sql += ",tb1.J101011 as tb1_J101011"
        sql += ",tb1.J101012 as tb1_J101012"
        sql += ",tb1.J101013 as tb1_J101013"
        sql += ",tb1.J101014 as tb1_J101014"
        sql += ",tb1.J101015 as tb1_J101015"

        sql += ",tb1.J101101 as tb1_J101101"
        sql += ",tb1.J101102 as tb1_J101102"
        sql += ",tb1.J101103 as tb1_J101103"
        sql += ",tb1.J101104 as tb1_J101104"
        sql += ",tb1.J101105 as tb1_J101105"
        sql += ",tb1.J101106 as tb1_J101106"
        sql += ",tb1.J101107 as tb1_J101107"
        sql += ",tb1.J101108 as tb1_J101108"
        sql += ",tb1.J101109 as tb1_J101109"
        sql += ",tb1.J101110 as tb1_J101110"
        sql += ",tb1.J101111 as tb1_J101111"
        sql += ",tb1.J101112 as tb1_J101112"
        sql += ",tb1.J101113 as tb1_J101113"
        sql += ",tb1.J101114 as tb1_J101114"
        sql += ",tb1.J101115 as tb1_J101115"

        sql += ",tb1.J101201 as tb1_J101201"
        sql += ",tb1.J101202 as tb1_J101202"
        sql += ",tb1.J101203 as tb1_J101203"
        sql += ",tb1.J101204 as tb1_J101204"
        sql += ",tb1.J101205 as tb1_J101205"
        sql += ",tb1.J101206 as tb1_J101206"
        sql += ",tb1.J101207 as tb1_J101207"
        sql += ",tb1.J101208 as tb1_J101208"
        sql += ",tb1.J101209 as tb1_J101209"
        sql += ",tb1.J101210 as tb1_J101210"
        sql += ",tb1.J101211 as tb1_J101211"
        sql += ",tb1.J101212 as tb1_J101212"
        sql += ",tb1.J101213 as tb1_J101213"
        sql += ",tb1.J101214 as tb1_J101214"
        sql += ",tb1.J101215 as tb1_J101215"


        sql += ",tb1.J101301 as tb1_J101301"
        sql += ",tb1.J101302 as tb1_J101302"
        sql += ",tb1.J101303 as tb1_J101303"
        sql += ",tb1.J101304 as tb1_J101304"
        sql += ",tb1.J101305 as tb1_J101305"
        sql += ",tb1.J101306 as tb1_J101306"
        sql += ",tb1.J101307 as tb1_J101307"
        sql += ",tb1.J101308 as tb1_J101308"
        sql += ",tb1.J101309 as tb1_J101309"
        sql += ",tb1.J101310 as tb1_J101310"
        sql += ",tb1.J101311 as tb1_J101311"
        sql += ",tb1.J101312 as tb1_J101312"
        sql += ",tb1.J101313 as tb1_J101313"
        sql += ",tb1.J101314 as tb1_J101314"
        sql += ",tb1.J101315 as tb1_J101315"

        sql += ",tb1.J101401 as tb1_J101401"
        sql += ",tb1.J101402 as tb1_J101402"
        sql += ",tb1.J101403 as tb1_J101403"
        sql += ",tb1.J101404 as tb1_J101404"
        sql += ",tb1.J101405 as tb1_J101405"
        sql += ",tb1.J101406 as tb1_J101406"
        sql += ",tb1.J101407 as tb1_J101407"
        sql += ",tb1.J101408 as tb1_J101408"
        sql += ",tb1.J101409 as tb1_J101409"
        sql += ",tb1.J101410 as tb1_J101410"
        sql += ",tb1.J101411 as tb1_J101411"
        sql += ",tb1.J101412 as tb1_J101412"
        sql += ",tb1.J101413 as tb1_J101413"
        sql += ",tb1.J101414 as tb1_J101414"
        sql += ",tb1.J101415 as tb1_J101415"

        sql += ",tb1.J101501 as tb1_J101501"
        sql += ",tb1.J101502 as tb1_J101502"
        sql += ",tb1.J101503 as tb1_J101503"
        sql += ",tb1.J101504 as tb1_J101504"
        sql += ",tb1.J101505 as tb1_J101505"
        sql += ",tb1.J101506 as tb1_J101506"
        sql += ",tb1.J101507 as tb1_J101507"
        sql += ",tb1.J101508 as tb1_J101508"
        sql += ",tb1.J101509 as tb1_J101509"
        sql += ",tb1.J101510 as tb1_J101510"
        sql += ",tb1.J101511 as tb1_J101511"
        sql += ",tb1.J101512 as tb1_J101512"
        sql += ",tb1.J101513 as tb1_J101513"
        sql += ",tb1.J101514 as tb1_J101514"
        sql += ",tb1.J101515 as tb1_J101515"

        sql += ",tb1.J101601 as tb1_J101601"
        sql += ",tb1.J101602 as tb1_J101602"
        sql += ",tb1.J101603 as tb1_J101603"
        sql += ",tb1.J101604 as tb1_J101604"
        sql += ",tb1.J101605 as tb1_J101605"
        sql += ",tb1.J101606 as tb1_J101606"
        sql += ",tb1.J101607 as tb1_J101607"
        sql += ",tb1.J101608 as tb1_J101608"
        sql += ",tb1.J101609 as tb1_J101609"
        sql += ",tb1.J101610 as tb1_J101610"
        sql += ",tb1.J101611 as tb1_J101611"
        sql += ",tb1.J101612 as tb1_J101612"
        sql += ",tb1.J101613 as tb1_J101613"
        sql += ",tb1.J101614 as tb1_J101614"
        sql += ",tb1.J101615 as tb1_J101615"

        sql += ",tb1.J101701 as tb1_J101701"
        sql += ",tb1.J101702 as tb1_J101702"
        sql += ",tb1.J101703 as tb1_J101703"
        sql += ",tb1.J101704 as tb1_J101704"
        sql += ",tb1.J101705 as tb1_J101705"
        sql += ",tb1.J101706 as tb1_J101706"
        sql += ",tb1.J101707 as tb1_J101707"
        sql += ",tb1.J101708 as tb1_J101708"
        sql += ",tb1.J101709 as tb1_J101709"
        sql += ",tb1.J101710 as tb1_J101710"
        sql += ",tb1.J101711 as tb1_J101711"
        sql += ",tb1.J101712 as tb1_J101712"
        sql += ",tb1.J101713 as tb1_J101713"
        sql += ",tb1.J101714 as tb1_J101714"
        sql += ",tb1.J101715 as tb1_J101715"

        sql += ",tb1.J101801 as tb1_J101801"
        sql += ",tb1.J101802 as tb1_J101802"
        sql += ",tb1.J101803 as tb1_J101803"
        sql += ",tb1.J101804 as tb1_J101804"
        sql += ",tb1.J101805 as tb1_J101805"
        sql += ",tb1.J101806 as tb1_J101806"
        sql += ",tb1.J101807 as tb1_J101807"
        sql += ",tb1.J101808 as tb1_J101808"
        sql += ",tb1.J101809 as tb1_J101809"
        sql += ",tb1.J101810 as tb1_J101810"
        sql += ",tb1.J101811 as tb1_J101811"
        sql += ",tb1.J101812 as tb1_J101812"
        sql += ",tb1.J101813 as tb1_J101813"
        sql += ",tb1.J101814 as tb1_J101814"
        sql += ",tb1.J101815 as tb1_J101815"

        sql += ",tb1.J101901 as tb1_J101901"
        sql += ",tb1.J101902 as tb1_J101902"
        sql += ",tb1.J101903 as tb1_J101903"
        sql += ",tb1.J101904 as tb1_J101904"
        sql += ",tb1.J101905 as tb1_J101905"
        sql += ",tb1.J101906 as tb1_J101906"
        sql += ",tb1.J101907 as tb1_J101907"
        sql += ",tb1.J101908 as tb1_J101908"
        sql += ",tb1.J101909 as tb1_J101909"
        sql += ",tb1.J101910 as tb1_J101910"
        sql += ",tb1.J101911 as tb1_J101911"
        sql += ",tb1.J101912 as tb1_J101912"
        sql += ",tb1.J101913 as tb1_J101913"
        sql += ",tb1.J101914 as tb1_J101914"
        sql += ",tb1.J101915 as tb1_J101915"

        ' DIV selects the target slot, and J0010 to J0019 are the ten source values copied into
        ' groups 0 to 9 of that slot; the group digit equals the source column's last digit.
        sql += ",tb2.DIV as tb2_DIV"
        sql += ",tb2.J0010 as tb2_J0010"
        sql += ",tb2.J0011 as tb2_J0011"
        sql += ",tb2.J0012 as tb2_J0012"
        sql += ",tb2.J0013 as tb2_J0013"
        sql += ",tb2.J0014 as tb2_J0014"
        sql += ",tb2.J0015 as tb2_J0015"
        sql += ",tb2.J0016 as tb2_J0016"
        sql += ",tb2.J0017 as tb2_J0017"
        sql += ",tb2.J0018 as tb2_J0018"
        sql += ",tb2.J0019 as tb2_J0019"

        ' The inner join keeps only JISY08F21E rows that already have a JISYFINP1 row with the
        ' same key, so each UPDATE targets an existing row and no insert is needed.
        sql += " from JISYFINP1 as tb1"
        sql += " inner join JISY08F21E as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' For whole-number DIV values, this range makes exactly one branch in each of the ten
        ' column groups below match, so every UPDATE carries ten slot assignments.
        sql += " where tb2.DIV between 1 and 9"
        ' NENDO is compared as a quoted literal with single quotes doubled. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is
        ' inserted unquoted through ToString, so its text must read as a valid value for the TCD
        ' comparison. Ordering by DIV makes the updates run from slot 1 to slot 9 across all keys.
        sql += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' ExecuteSql2 returns the reader that the loop consumes; the same -1 argument is given
            ' to ExecuteSql for each UPDATE below.
            dr = db.ExecuteSql2(sql, -1)

            ' With no matching rows nothing is updated, and the method still returns True.
            If dr.HasRows = True Then
                While dr.Read()

                    ' One UPDATE is built per joined row, so a key with three DIV rows is updated
                    ' three times. Each time it touches only that DIV's ten columns and leaves the
                    ' other slots as they were. If two joined rows share both key and DIV, the one
                    ' processed last wins.
                    Dim sqlupdate As String = "UPDATE JISYFINP1 SET "
                    ' Setting NENDO to its own value changes nothing, but it gives the SET list a
                    ' first assignment. That lets every later assignment start with a comma, with
                    ' no special case for the first one.
                    sqlupdate += " NENDO =  " & "'" + Replace(dr("tb1_NENDO").ToString, "'", "''") + "'"

                    '列ごとに、すべての行を処理するのではなくデータの読取りのあった行のみを更新する

                    '科目工事名又は
                    '性能評価制度名
                    If dr("tb2_DIV") = 1 Then
                        ' Worked example: DIV = 3 skips the branches for 1 and 2 and appends
                        ' ,J101003 = 'value' taken from J0010; the name is J101, group digit 0,
                        ' then DIV as two digits. J0010 is the only value written as a quoted,
                        ' quote-doubled string.
                        sqlupdate += ",J101001 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sqlupdate += ",J101002 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sqlupdate += ",J101003 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sqlupdate += ",J101004 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sqlupdate += ",J101005 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sqlupdate += ",J101006 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sqlupdate += ",J101007 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 8 Then
                        sqlupdate += ",J101008 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 9 Then
                        sqlupdate += ",J101009 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos marks where the unquoted assignments begin. The NULL rewrite below
                    ' works only on the text after this point, so a J0010 string that happens to
                    ' contain the searched pattern is left intact.
                    Dim nullPos As Integer = sqlupdate.Length
                    '実績工事数量又は
                    '申請住戸数
                    If dr("tb2_DIV") = 1 Then
                        ' J0011 to J0019 are appended without quotes, so each value's ToString
                        ' must be a literal the database accepts. A DBNull gives an empty string,
                        ' and that assignment is given NULL before the WHERE clause is added. Numeric
                        ' values are formatted by ToString under the current culture.
                        sqlupdate += ",J101101 =  " + dr("tb2_J0011").ToString
                    End If
                    ' Each test re-reads tb2_DIV from the current row. Only one of these nine
                    ' branches can match, so the group contributes exactly one assignment.
                    If dr("tb2_DIV") = 2 Then
                        sqlupdate += ",J101102 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sqlupdate += ",J101103 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sqlupdate += ",J101104 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sqlupdate += ",J101105 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sqlupdate += ",J101106 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sqlupdate += ",J101107 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        sqlupdate += ",J101108 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        sqlupdate += ",J101109 =  " + dr("tb2_J0011").ToString
                    End If

                    '実績工事費又は
                    '単位
                    If dr("tb2_DIV") = 1 Then
                        ' Example: DIV = 7 with J0012 holding 1500 appends ,J101207 =  1500; the
                        ' two spaces after the equals sign matter to the NULL rewrite below.
                        sqlupdate += ",J101201 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sqlupdate += ",J101202 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sqlupdate += ",J101203 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sqlupdate += ",J101204 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sqlupdate += ",J101205 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sqlupdate += ",J101206 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sqlupdate += ",J101207 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        sqlupdate += ",J101208 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        sqlupdate += ",J101209 =  " + dr("tb2_J0012").ToString
                    End If

                    '数量見込又は
                    '面積（㎡）
                    If dr("tb2_DIV") = 1 Then
                        ' Group digit 3 ties J0013 to columns J101301 through J101309; a DIV of 5
                        ' writes J101305 and no other column of this group.
                        sqlupdate += ",J101301 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sqlupdate += ",J101302 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sqlupdate += ",J101303 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sqlupdate += ",J101304 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sqlupdate += ",J101305 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sqlupdate += ",J101306 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sqlupdate += ",J101307 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        sqlupdate += ",J101308 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        sqlupdate += ",J101309 =  " + dr("tb2_J0013").ToString
                    End If

                    '見積工事費又は
                    '工事費
                    If dr("tb2_DIV") = 1 Then
                        ' J0014 follows the same rule: the slot comes from DIV, the value goes
                        ' into group 4, and it is appended without quotes.
                        sqlupdate += ",J101401 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sqlupdate += ",J101402 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sqlupdate += ",J101403 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sqlupdate += ",J101404 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sqlupdate += ",J101405 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sqlupdate += ",J101406 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sqlupdate += ",J101407 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        sqlupdate += ",J101408 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        sqlupdate += ",J101409 =  " + dr("tb2_J0014").ToString
                    End If

                    '県負担額又は
                    '補助申請額（千円）
                    If dr("tb2_DIV") = 1 Then
                        ' For DIV = 9 this appends ,J101509 = followed by J0015's text, so the
                        ' ninth slot of group 5 is the only one changed.
                        sqlupdate += ",J101501 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sqlupdate += ",J101502 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sqlupdate += ",J101503 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sqlupdate += ",J101504 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sqlupdate += ",J101505 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sqlupdate += ",J101506 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sqlupdate += ",J101507 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        sqlupdate += ",J101508 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        sqlupdate += ",J101509 =  " + dr("tb2_J0015").ToString
                    End If

                    '機関補助申請額
                    If dr("tb2_DIV") = 1 Then
                        ' Groups 6 to 9 repeat the same mapping, so adding or moving a slot means
                        ' keeping all ten groups' branch lists in step with each other.
                        sqlupdate += ",J101601 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sqlupdate += ",J101602 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sqlupdate += ",J101603 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sqlupdate += ",J101604 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sqlupdate += ",J101605 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sqlupdate += ",J101606 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sqlupdate += ",J101607 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        sqlupdate += ",J101608 =  " + dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        sqlupdate += ",J101609 =  " + dr("tb2_J0016").ToString
                    End If

                    '後期見込額
                    If dr("tb2_DIV") = 1 Then
                        ' An empty J0017 here leaves ,J101707 =  followed directly by the next
                        ' comma, which is exactly the text the rewrite below looks for.
                        sqlupdate += ",J101701 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sqlupdate += ",J101702 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sqlupdate += ",J101703 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sqlupdate += ",J101704 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sqlupdate += ",J101705 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sqlupdate += ",J101706 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sqlupdate += ",J101707 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        sqlupdate += ",J101708 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        sqlupdate += ",J101709 =  " + dr("tb2_J0017").ToString
                    End If

                    '普通素材名
                    If dr("tb2_DIV") = 1 Then
                        ' J0018 is appended like the numeric values, unquoted, so whatever its
                        ' ToString yields becomes part of the statement text.
                        sqlupdate += ",J101801 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sqlupdate += ",J101802 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sqlupdate += ",J101803 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sqlupdate += ",J101804 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sqlupdate += ",J101805 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sqlupdate += ",J101806 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sqlupdate += ",J101807 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        sqlupdate += ",J101808 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        sqlupdate += ",J101809 =  " + dr("tb2_J0018").ToString
                    End If

                    '普通素材金額
                    If dr("tb2_DIV") = 1 Then
                        ' This is the last assignment appended. Because nothing follows it, the
                        ' rewrite below adds a trailing comma before searching; without it, an
                        ' empty J0019 would not match the pattern and would stay empty.
                        sqlupdate += ",J101901 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sqlupdate += ",J101902 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sqlupdate += ",J101903 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sqlupdate += ",J101904 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sqlupdate += ",J101905 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sqlupdate += ",J101906 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sqlupdate += ",J101907 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        sqlupdate += ",J101908 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        sqlupdate += ",J101909 =  " + dr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sqlupdate = sqlupdate.Substring(0, nullPos) & (sqlupdate.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The key values come from the current tb1 columns, which equal tb2's through
                    ' the join. NENDO is quoted and quote-doubled, while TCD and HCD are
                    ' concatenated as bare values, so their text must read as values the
                    ' comparison accepts.
                    sqlupdate += " where NENDO = '" & Replace(dr("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"

                    ' Each UPDATE runs as soon as it is built, and this method opens no
                    ' transaction. Rows updated before a failing one therefore stay changed when
                    ' the exception propagates.
                    db.ExecuteSql(sqlupdate, -1)
                End While

            End If
            ' Reached only after the loop finishes without an exception, whether or not any rows
            ' were read.
            J07024FS5 = True

        Catch ex As Exception
            ' Putting the method name in front of the message shows which step failed, and passing
            ' ex as the inner exception keeps the original type and stack trace.
            Throw New Exception("J07024FS5 " + ex.Message, ex)

        Finally
            ' dr is still Nothing when ExecuteSql2 throws before returning, hence the check.
            ' Otherwise the reader is disposed on both success and failure.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

End Class

' Copies values from JISY08KF731 into JISYFINP1, sending one UPDATE for each row of the join
' between the two tables. J070321FS5 first selects the JISY08KF731 rows whose DIV is 1 to 9 and
' whose KBN equals the argument. Each is matched on NENDO, TCD and HCD to a JISYFINP1 row for the
' year in gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. For each joined row, DIV chooses which column of
' each J101x group receives that row's J0010 to J0019 values. The statement is then sent through
' db.ExecuteSql, keyed on the row's own NENDO, TCD and HCD. db, gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ come from
' outside the method, so they must be set before the call.
Imports System.Data.SqlClient
Imports System.Web
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Imaging

Partial Public Class ClsPrtput
    ''' <summary>データ更新</summary>
    ''' <param name="g区分">区分</param>
    ''' <returns>更新結果 True:正常</returns>
    Public Function J070321FS5(ByVal g区分 As String) As Boolean

        ' The reader stays open for the whole loop, while each UPDATE goes out separately through
        ' db.ExecuteSql. The Finally block disposes it whether the method succeeds or throws.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Set to True only after the loop completes, and every failure leaves through the rethrow
        ' in Catch. A caller therefore gets either True or an exception, and gets True even when
        ' no row matched.
        Dim bln As Boolean = False
        ' The SELECT text is built in one string and sent once. All filter values are concatenated
        ' into it rather than passed as parameters.
        Dim strSQL As String

        ' Every column is aliased with a tb1_ or tb2_ prefix because both tables have NENDO, TCD
        ' and HCD, and the loop reads fields only by these alias names. Renaming an alias here
        ' means renaming its dr(...) lookup below as well.
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J101001 as tb1_J101001"
        strSQL &= ",tb1.J101002 as tb1_J101002"
        strSQL &= ",tb1.J101003 as tb1_J101003"
        strSQL &= ",tb1.J101004 as tb1_J101004"
        strSQL &= ",tb1.J101005 as tb1_J101005"
        strSQL &= ",tb1.J101006 as tb1_J101006"
        strSQL &= ",tb1.J101007 as tb1_J101007"
        strSQL &= ",tb1.J101008 as tb1_J101008"
        strSQL &= ",tb1.J101009 as tb1_J101009"
        strSQL &= ",tb1.J101010 as tb1_J101010"
        strSQL &= ",tb1.J101011 as tb1_J101011"
        strSQL &= ",tb1.J101012 as tb1_J101012"
        strSQL &= ",tb1.J101013 as tb1_J101013"
        strSQL &= ",tb1.J101014 as tb1_J101014"
        strSQL &= ",tb1.J101015 as tb1_J101015"
        strSQL &= ",tb1.J101101 as tb1_J101101"
        strSQL &= ",tb1.J101102 as tb1_J101102"
        strSQL &= ",tb1.J101103 as tb1_J101103"
        strSQL &= ",tb1.J101104 as tb1_J101104"
        strSQL &= ",tb1.J101105 as tb1_J101105"
        strSQL &= ",tb1.J101106 as tb1_J101106"
        strSQL &= ",tb1.J101107 as tb1_J101107"
        strSQL &= ",tb1.J101108 as tb1_J101108"
        strSQL &= ",tb1.J101109 as tb1_J101109"
        strSQL &= ",tb1.J101110 as tb1_J101110"
        strSQL &= ",tb1.J101111 as tb1_J101111"
        strSQL &= ",tb1.J101112 as tb1_J101112"
        strSQL &= ",tb1.J101113 as tb1_J101113"
        strSQL &= ",tb1.J101114 as tb1_J101114"
        strSQL &= ",tb1.J101115 as tb1_J101115"
        strSQL &= ",tb1.J101201 as tb1_J101201"
        strSQL &= ",tb1.J101202 as tb1_J101202"
        strSQL &= ",tb1.J101203 as tb1_J101203"
        strSQL &= ",tb1.J101204 as tb1_J101204"
        strSQL &= ",tb1.J101205 as tb1_J101205"
        strSQL &= ",tb1.J101206 as tb1_J101206"
        strSQL &= ",tb1.J101207 as tb1_J101207"
        strSQL &= ",tb1.J101208 as tb1_J101208"
        strSQL &= ",tb1.J101209 as tb1_J101209"
        strSQL &= ",tb1.J101210 as tb1_J101210"
        strSQL &= ",tb1.J101211 as tb1_J101211"
        strSQL &= ",tb1.J101212 as tb1_J101212"
        strSQL &= ",tb1.J101213 as tb1_J101213"
        strSQL &= ",tb1.J101214 as tb1_J101214"
        strSQL &= ",tb1.J101215 as tb1_J101215"
        strSQL &= ",tb1.J101301 as tb1_J101301"
        strSQL &= ",tb1.J101302 as tb1_J101302"
        strSQL &= ",tb1.J101303 as tb1_J101303"
        strSQL &= ",tb1.J101304 as tb1_J101304"
        strSQL &= ",tb1.J101305 as tb1_J101305"
        strSQL &= ",tb1.J101306 as tb1_J101306"
        strSQL &= ",tb1.J101307 as tb1_J101307"
        strSQL &= ",tb1.J101308 as tb1_J101308"
        strSQL &= ",tb1.J101309 as tb1_J101309"
        strSQL &= ",tb1.J101310 as tb1_J101310"
        strSQL &= ",tb1.J101311 as tb1_J101311"
        strSQL &= ",tb1.J101312 as tb1_J101312"
        strSQL &= ",tb1.J101313 as tb1_J101313"
        strSQL &= ",tb1.J101314 as tb1_J101314"
        strSQL &= ",tb1.J101315 as tb1_J101315"
        strSQL &= ",tb1.J101401 as tb1_J101401"
        strSQL &= ",tb1.J101402 as tb1_J101402"
        strSQL &= ",tb1.J101403 as tb1_J101403"
        strSQL &= ",tb1.J101404 as tb1_J101404"
        strSQL &= ",tb1.J101405 as tb1_J101405"
        strSQL &= ",tb1.J101406 as tb1_J101406"
        strSQL &= ",tb1.J101407 as tb1_J101407"
        strSQL &= ",tb1.J101408 as tb1_J101408"
        strSQL &= ",tb1.J101409 as tb1_J101409"
        strSQL &= ",tb1.J101410 as tb1_J101410"
        strSQL &= ",tb1.J101411 as tb1_J101411"
        strSQL &= ",tb1.J101412 as tb1_J101412"
        strSQL &= ",tb1.J101413 as tb1_J101413"
        strSQL &= ",tb1.J101414 as tb1_J101414"
        strSQL &= ",tb1.J101415 as tb1_J101415"
        strSQL &= ",tb1.J101501 as tb1_J101501"
        strSQL &= ",tb1.J101502 as tb1_J101502"
        strSQL &= ",tb1.J101503 as tb1_J101503"
        strSQL &= ",tb1.J101504 as tb1_J101504"
        strSQL &= ",tb1.J101505 as tb1_J101505"
        strSQL &= ",tb1.J101506 as tb1_J101506"
        strSQL &= ",tb1.J101507 as tb1_J101507"
        strSQL &= ",tb1.J101508 as tb1_J101508"
        strSQL &= ",tb1.J101509 as tb1_J101509"
        strSQL &= ",tb1.J101510 as tb1_J101510"
        strSQL &= ",tb1.J101511 as tb1_J101511"
        strSQL &= ",tb1.J101512 as tb1_J101512"
        strSQL &= ",tb1.J101513 as tb1_J101513"
        strSQL &= ",tb1.J101514 as tb1_J101514"
        strSQL &= ",tb1.J101515 as tb1_J101515"
        strSQL &= ",tb1.J101601 as tb1_J101601"
        strSQL &= ",tb1.J101602 as tb1_J101602"
        strSQL &= ",tb1.J101603 as tb1_J101603"
        strSQL &= ",tb1.J101604 as tb1_J101604"
        strSQL &= ",tb1.J101605 as tb1_J101605"
        strSQL &= ",tb1.J101606 as tb1_J101606"
        strSQL &= ",tb1.J101607 as tb1_J101607"
        strSQL &= ",tb1.J101608 as tb1_J101608"
        strSQL &= ",tb1.J101609 as tb1_J101609"
        strSQL &= ",tb1.J101610 as tb1_J101610"
        strSQL &= ",tb1.J101611 as tb1_J101611"
        strSQL &= ",tb1.J101612 as tb1_J101612"
        strSQL &= ",tb1.J101613 as tb1_J101613"
        strSQL &= ",tb1.J101614 as tb1_J101614"
        strSQL &= ",tb1.J101615 as tb1_J101615"
        strSQL &= ",tb1.J101701 as tb1_J101701"
        strSQL &= ",tb1.J101702 as tb1_J101702"
        strSQL &= ",tb1.J101703 as tb1_J101703"
        strSQL &= ",tb1.J101704 as tb1_J101704"
        strSQL &= ",tb1.J101705 as tb1_J101705"
        strSQL &= ",tb1.J101706 as tb1_J101706"
        strSQL &= ",tb1.J101707 as tb1_J101707"
        strSQL &= ",tb1.J101708 as tb1_J101708"
        strSQL &= ",tb1.J101709 as tb1_J101709"
        strSQL &= ",tb1.J101710 as tb1_J101710"
        strSQL &= ",tb1.J101711 as tb1_J101711"
        strSQL &= ",tb1.J101712 as tb1_J101712"
        strSQL &= ",tb1.J101713 as tb1_J101713"
        strSQL &= ",tb1.J101714 as tb1_J101714"
        strSQL &= ",tb1.J101715 as tb1_J101715"
        strSQL &= ",tb1.J101801 as tb1_J101801"
        strSQL &= ",tb1.J101802 as tb1_J101802"
        strSQL &= ",tb1.J101803 as tb1_J101803"
        strSQL &= ",tb1.J101804 as tb1_J101804"
        strSQL &= ",tb1.J101805 as tb1_J101805"
        strSQL &= ",tb1.J101806 as tb1_J101806"
        strSQL &= ",tb1.J101807 as tb1_J101807"
        strSQL &= ",tb1.J101808 as tb1_J101808"
        strSQL &= ",tb1.J101809 as tb1_J101809"
        strSQL &= ",tb1.J101810 as tb1_J101810"
        strSQL &= ",tb1.J101811 as tb1_J101811"
        strSQL &= ",tb1.J101812 as tb1_J101812"
        strSQL &= ",tb1.J101813 as tb1_J101813"
        strSQL &= ",tb1.J101814 as tb1_J101814"
        strSQL &= ",tb1.J101815 as tb1_J101815"
        strSQL &= ",tb1.J101901 as tb1_J101901"
        strSQL &= ",tb1.J101902 as tb1_J101902"
        strSQL &= ",tb1.J101903 as tb1_J101903"
        strSQL &= ",tb1.J101904 as tb1_J101904"
        strSQL &= ",tb1.J101905 as tb1_J101905"
        strSQL &= ",tb1.J101906 as tb1_J101906"
        strSQL &= ",tb1.J101907 as tb1_J101907"
        strSQL &= ",tb1.J101908 as tb1_J101908"
        strSQL &= ",tb1.J101909 as tb1_J101909"
        strSQL &= ",tb1.J101910 as tb1_J101910"
        strSQL &= ",tb1.J101911 as tb1_J101911"
        strSQL &= ",tb1.J101912 as tb1_J101912"
        strSQL &= ",tb1.J101913 as tb1_J101913"
        strSQL &= ",tb1.J101914 as tb1_J101914"
        strSQL &= ",tb1.J101915 as tb1_J101915"
        ' tb2_DIV decides which slot in each column group is written. J0010 to J0019 are the ten
        ' values copied for each joined row.
        strSQL &= ",tb2.DIV as tb2_DIV"
        strSQL &= ",tb2.J0010 as tb2_J0010"
        strSQL &= ",tb2.J0011 as tb2_J0011"
        strSQL &= ",tb2.J0012 as tb2_J0012"
        strSQL &= ",tb2.J0013 as tb2_J0013"
        strSQL &= ",tb2.J0014 as tb2_J0014"
        strSQL &= ",tb2.J0015 as tb2_J0015"
        strSQL &= ",tb2.J0016 as tb2_J0016"
        strSQL &= ",tb2.J0017 as tb2_J0017"
        strSQL &= ",tb2.J0018 as tb2_J0018"
        strSQL &= ",tb2.J0019 as tb2_J0019"

        ' The inner join keeps only key triples (NENDO, TCD, HCD) present in both tables. A
        ' JISYFINP1 row with several matching JISY08KF731 rows comes back once per match, and each
        ' match updates it again.
        strSQL &= " from JISYFINP1 as tb1"
        strSQL &= " inner join JISY08KF731 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' The DIV range, inclusive of 1 and 9, matches the nine branches in each If chain below.
        ' The argument is embedded as a quoted literal with single quotes doubled, so a value O'X
        ' becomes 'O''X'.
        strSQL &= " where tb2.DIV between 1 and 9 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' gﾈﾝﾄﾞ is quoted and escaped the same way, but gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inserted bare, so its
        ' text must be a valid numeric literal for the statement to parse. Ordering by DIV makes
        ' the updates for a key run DIV 1 first. Two rows with the same key and DIV write the same
        ' columns, so the one read later wins.
        strSQL &= " and tb1.NENDO = '" & Replace(gﾈﾝﾄﾞ.ToString, "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        ' Anything thrown inside is rewrapped below, whether from the query, a field lookup or an
        ' UPDATE. This method issues no rollback, so UPDATEs already sent before a failure stay
        ' applied.
        Try
            'SQL文の実行
            dr = db.ExecuteSql2(strSQL, -1)

            'レコードが取得されている時
            If dr.HasRows Then

                ' Each row read produces exactly one UPDATE, so the number of statements equals
                ' the number of joined rows.
                Do While dr.Read() = True

                    'UPDATE文
                    Dim strUPDATE As String
                    ' SET starts with NENDO assigned its own current value. This changes nothing
                    ' in the row, but it gives the list a first item, so every later assignment
                    ' can begin with a comma.
                    strUPDATE = "UPDATE JISYFINP1 SET "
                    ' NENDO is written as a quoted literal with quotes doubled, like every other
                    ' NENDO use in this method.
                    strUPDATE += " NENDO =  " & "'" + Replace(dr("tb1_NENDO").ToString, "'", "''") + "'"

                    ' For a DIV of 1 to 9, one test in each chain of nine matches, and DIV
                    ' supplies the last two digits of the target column; DIV 3 writes J0010 into
                    ' J101003. J0010 is the only value quoted and escaped. A NULL J0010 becomes
                    ' the empty string '' through DBNull.ToString, never SQL NULL.
                    If dr("tb2_DIV") = 1 Then
                        strUPDATE += ",J101001 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strUPDATE += ",J101002 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strUPDATE += ",J101003 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strUPDATE += ",J101004 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strUPDATE += ",J101005 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strUPDATE += ",J101006 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strUPDATE += ",J101007 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strUPDATE += ",J101008 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strUPDATE += ",J101009 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos records where the unquoted assignments begin. The NULL substitution
                    ' after the chains then works only on that tail and never alters text inside
                    ' the quoted J0010 value, which could itself contain "=  ,".
                    Dim nullPos As Integer = strUPDATE.Length
                    ' From J0011 onward the value's text goes into the statement without quotes.
                    ' These fields have to hold something the database reads as a bare literal,
                    ' such as a number; an empty value is given NULL before the WHERE clause is
                    ' added.
                    If dr("tb2_DIV") = 1 Then
                        ' From J0011 on, the source field's last digit picks the column group and
                        ' DIV picks the slot. A DIV 1 row writes J0011 into J101101; a DIV 7 row
                        ' writes J0011 into J101107, J0013 into J101307 and J0019 into J101907.
                        strUPDATE += ",J101101 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strUPDATE += ",J101102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strUPDATE += ",J101103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strUPDATE += ",J101104 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strUPDATE += ",J101105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strUPDATE += ",J101106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strUPDATE += ",J101107 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strUPDATE += ",J101108 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strUPDATE += ",J101109 =  " & dr("tb2_J0011").ToString
                    End If

                    ' Same pattern for J0012 into the J1012 group. Each chain appends at most one
                    ' assignment, so with DIV from 1 to 9 the SET list holds eleven items: NENDO,
                    ' the quoted J0010 and nine bare values.
                    If dr("tb2_DIV") = 1 Then
                        strUPDATE += ",J101201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strUPDATE += ",J101202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strUPDATE += ",J101203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strUPDATE += ",J101204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strUPDATE += ",J101205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strUPDATE += ",J101206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strUPDATE += ",J101207 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strUPDATE += ",J101208 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strUPDATE += ",J101209 =  " & dr("tb2_J0012").ToString
                    End If

                    ' J0013 goes into the J1013 group, unquoted. A value such as 12.5 is placed as
                    ' typed text, so its rendering follows the reader's ToString for that type.
                    If dr("tb2_DIV") = 1 Then
                        strUPDATE += ",J101301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strUPDATE += ",J101302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strUPDATE += ",J101303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strUPDATE += ",J101304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strUPDATE += ",J101305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strUPDATE += ",J101306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strUPDATE += ",J101307 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strUPDATE += ",J101308 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strUPDATE += ",J101309 =  " & dr("tb2_J0013").ToString
                    End If

                    ' J0014 goes into the J1014 group, unquoted, chosen by the same DIV test as
                    ' the chains above.
                    If dr("tb2_DIV") = 1 Then
                        strUPDATE += ",J101401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strUPDATE += ",J101402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strUPDATE += ",J101403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strUPDATE += ",J101404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strUPDATE += ",J101405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strUPDATE += ",J101406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strUPDATE += ",J101407 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strUPDATE += ",J101408 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strUPDATE += ",J101409 =  " & dr("tb2_J0014").ToString
                    End If

                    ' J0015 goes into the J1015 group, unquoted. Slots 10 to 15 of these groups
                    ' are never written by any DIV, because DIV stops at 9.
                    If dr("tb2_DIV") = 1 Then
                        strUPDATE += ",J101501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strUPDATE += ",J101502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strUPDATE += ",J101503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strUPDATE += ",J101504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strUPDATE += ",J101505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strUPDATE += ",J101506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strUPDATE += ",J101507 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strUPDATE += ",J101508 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strUPDATE += ",J101509 =  " & dr("tb2_J0015").ToString
                    End If

                    ' J0016 goes into the J1016 group, unquoted.
                    If dr("tb2_DIV") = 1 Then
                        strUPDATE += ",J101601 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strUPDATE += ",J101602 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strUPDATE += ",J101603 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strUPDATE += ",J101604 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strUPDATE += ",J101605 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strUPDATE += ",J101606 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strUPDATE += ",J101607 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strUPDATE += ",J101608 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strUPDATE += ",J101609 =  " & dr("tb2_J0016").ToString
                    End If

                    ' J0017 goes into the J1017 group, unquoted.
                    If dr("tb2_DIV") = 1 Then
                        strUPDATE += ",J101701 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strUPDATE += ",J101702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strUPDATE += ",J101703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strUPDATE += ",J101704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strUPDATE += ",J101705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strUPDATE += ",J101706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strUPDATE += ",J101707 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strUPDATE += ",J101708 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strUPDATE += ",J101709 =  " & dr("tb2_J0017").ToString
                    End If

                    ' J0018 goes into the J1018 group, unquoted.
                    If dr("tb2_DIV") = 1 Then
                        strUPDATE += ",J101801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strUPDATE += ",J101802 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strUPDATE += ",J101803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strUPDATE += ",J101804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strUPDATE += ",J101805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strUPDATE += ",J101806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strUPDATE += ",J101807 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strUPDATE += ",J101808 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strUPDATE += ",J101809 =  " & dr("tb2_J0018").ToString
                    End If

                    ' Last chain. Afterwards the tail may end with a bare "=  " when J0019 is
                    ' NULL. For example, a DIV 3 row with J0012 NULL and J0019 = 5 leaves
                    ' ",J101203 =  ,...,J101903 =  5". The following statement appends a comma,
                    ' turns each "=  ," into "=  NULL,", then trims the trailing comma. The match
                    ' needs exactly two spaces after "=", as every assignment here writes it.
                    If dr("tb2_DIV") = 1 Then
                        strUPDATE += ",J101901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strUPDATE += ",J101902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strUPDATE += ",J101903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strUPDATE += ",J101904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strUPDATE += ",J101905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strUPDATE += ",J101906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strUPDATE += ",J101907 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strUPDATE += ",J101908 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strUPDATE += ",J101909 =  " & dr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strUPDATE = strUPDATE.Substring(0, nullPos) & (strUPDATE.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the joined row's own tb1 key, so each statement
                    ' updates only the JISYFINP1 row that record came from. NENDO is quoted and
                    ' escaped, while TCD and HCD are inserted bare as read, so they must render as
                    ' numeric literals.
                    strUPDATE += " where NENDO = '" & Replace(dr("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"

                    'UPDATE文の実行
                    db.ExecuteSql(strUPDATE, -1)

                Loop

            End If

            ' Reached after the last row, or at once when the query returned nothing. Both count
            ' as success.
            bln = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so the cause stays visible. The Finally block still runs before this
            ' propagates.
            Throw New Exception("J070321FS5 " & ex.Message, ex)
        Finally
            ' dr is still Nothing if ExecuteSql2 itself threw, hence the check before Dispose.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' This line is only reached without an exception, so the value returned here is True.
        Return bln

    End Function

End Class

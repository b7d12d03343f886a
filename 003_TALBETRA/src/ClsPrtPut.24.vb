' Copies per-division values from JISY08F11B into the numbered column slots of the matching
' JISYFINP1 rows, issuing one UPDATE per joined row. J07016FS5 reads every joined row for the
' current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ whose DIV lies between 1 and 15. For each row it writes J0010
' through J0019 and J0161 into the JISYFINP1 columns whose last two digits equal that DIV. Text
' values and the year key go through J07016FS5Quote before they are embedded, while numeric values
' are embedded as their ToString form, with empty ones rewritten to NULL. Because each UPDATE
' touches only one DIV slot per column family, several source rows that share NENDO, TCD and HCD
' fill different slots of the same target row.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Color
Imports System.Math
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' 重複エントリー項目でまとめた結果を保存する
    ''' </summary>
    Public Function J07016FS5() As Boolean
        ' Declared outside the Try so the Finally block can dispose it on every path; it stays
        ' Nothing only when the query call throws before a reader is assigned, and the Finally
        ' block checks for that.
        Dim objRd As OdbcDataReader = Nothing
        ' Becomes True only after the whole loop finishes, and the Catch block rethrows, so the
        ' method either returns True or throws. An empty result set still yields True.
        Dim blnRet As Boolean = False

        ' The SELECT joins source rows to target rows on the three-part key NENDO, TCD, HCD. Every
        ' column gets a tb1_ or tb2_ alias, so the reader can address same-named columns of both
        ' tables without ambiguity.
        Dim strSql As String
        strSql = "select "
        ' Of the tb1 columns, only the three key aliases are read back in the loop, where they
        ' form the WHERE clause that aims each UPDATE at exactly the joined JISYFINP1 row.
        strSql += " tb1.NENDO as tb1_NENDO"
        strSql += ",tb1.TCD as tb1_TCD"
        strSql += ",tb1.HCD as tb1_HCD"
        ' The tb1 slot columns follow one pattern: a family prefix (J1010 through J1019, then
        ' J1161) plus a two-digit DIV from 01 to 15. That gives fifteen slots per family, and the
        ' UPDATE loop writes into the same pattern.
        strSql += ",tb1.J101001 as tb1_J101001"
        strSql += ",tb1.J101002 as tb1_J101002"
        strSql += ",tb1.J101003 as tb1_J101003"
        strSql += ",tb1.J101004 as tb1_J101004"
        strSql += ",tb1.J101005 as tb1_J101005"
        strSql += ",tb1.J101006 as tb1_J101006"
        strSql += ",tb1.J101007 as tb1_J101007"
        strSql += ",tb1.J101008 as tb1_J101008"
        strSql += ",tb1.J101009 as tb1_J101009"
        strSql += ",tb1.J101010 as tb1_J101010"
        strSql += ",tb1.J101011 as tb1_J101011"
        strSql += ",tb1.J101012 as tb1_J101012"
        strSql += ",tb1.J101013 as tb1_J101013"
        strSql += ",tb1.J101014 as tb1_J101014"
        strSql += ",tb1.J101015 as tb1_J101015"
        ' Slots J101101 to J101115 form the family that the loop fills from tb2.J0011.
        strSql += ",tb1.J101101 as tb1_J101101"
        strSql += ",tb1.J101102 as tb1_J101102"
        strSql += ",tb1.J101103 as tb1_J101103"
        strSql += ",tb1.J101104 as tb1_J101104"
        strSql += ",tb1.J101105 as tb1_J101105"
        strSql += ",tb1.J101106 as tb1_J101106"
        strSql += ",tb1.J101107 as tb1_J101107"
        strSql += ",tb1.J101108 as tb1_J101108"
        strSql += ",tb1.J101109 as tb1_J101109"
        strSql += ",tb1.J101110 as tb1_J101110"
        strSql += ",tb1.J101111 as tb1_J101111"
        strSql += ",tb1.J101112 as tb1_J101112"
        strSql += ",tb1.J101113 as tb1_J101113"
        strSql += ",tb1.J101114 as tb1_J101114"
        strSql += ",tb1.J101115 as tb1_J101115"
        ' Slots J101201 to J101215 are filled from tb2.J0012; each later J10nn family pairs with
        ' tb2.J00nn in the same way.
        strSql += ",tb1.J101201 as tb1_J101201"
        strSql += ",tb1.J101202 as tb1_J101202"
        strSql += ",tb1.J101203 as tb1_J101203"
        strSql += ",tb1.J101204 as tb1_J101204"
        strSql += ",tb1.J101205 as tb1_J101205"
        strSql += ",tb1.J101206 as tb1_J101206"
        strSql += ",tb1.J101207 as tb1_J101207"
        strSql += ",tb1.J101208 as tb1_J101208"
        strSql += ",tb1.J101209 as tb1_J101209"
        strSql += ",tb1.J101210 as tb1_J101210"
        strSql += ",tb1.J101211 as tb1_J101211"
        strSql += ",tb1.J101212 as tb1_J101212"
        strSql += ",tb1.J101213 as tb1_J101213"
        strSql += ",tb1.J101214 as tb1_J101214"
        strSql += ",tb1.J101215 as tb1_J101215"
        strSql += ",tb1.J101301 as tb1_J101301"
        strSql += ",tb1.J101302 as tb1_J101302"
        strSql += ",tb1.J101303 as tb1_J101303"
        strSql += ",tb1.J101304 as tb1_J101304"
        strSql += ",tb1.J101305 as tb1_J101305"
        strSql += ",tb1.J101306 as tb1_J101306"
        strSql += ",tb1.J101307 as tb1_J101307"
        strSql += ",tb1.J101308 as tb1_J101308"
        strSql += ",tb1.J101309 as tb1_J101309"
        strSql += ",tb1.J101310 as tb1_J101310"
        strSql += ",tb1.J101311 as tb1_J101311"
        strSql += ",tb1.J101312 as tb1_J101312"
        strSql += ",tb1.J101313 as tb1_J101313"
        strSql += ",tb1.J101314 as tb1_J101314"
        strSql += ",tb1.J101315 as tb1_J101315"
        strSql += ",tb1.J101401 as tb1_J101401"
        strSql += ",tb1.J101402 as tb1_J101402"
        strSql += ",tb1.J101403 as tb1_J101403"
        strSql += ",tb1.J101404 as tb1_J101404"
        strSql += ",tb1.J101405 as tb1_J101405"
        strSql += ",tb1.J101406 as tb1_J101406"
        strSql += ",tb1.J101407 as tb1_J101407"
        strSql += ",tb1.J101408 as tb1_J101408"
        strSql += ",tb1.J101409 as tb1_J101409"
        strSql += ",tb1.J101410 as tb1_J101410"
        strSql += ",tb1.J101411 as tb1_J101411"
        strSql += ",tb1.J101412 as tb1_J101412"
        strSql += ",tb1.J101413 as tb1_J101413"
        strSql += ",tb1.J101414 as tb1_J101414"
        strSql += ",tb1.J101415 as tb1_J101415"
        strSql += ",tb1.J101501 as tb1_J101501"
        strSql += ",tb1.J101502 as tb1_J101502"
        strSql += ",tb1.J101503 as tb1_J101503"
        strSql += ",tb1.J101504 as tb1_J101504"
        strSql += ",tb1.J101505 as tb1_J101505"
        strSql += ",tb1.J101506 as tb1_J101506"
        strSql += ",tb1.J101507 as tb1_J101507"
        strSql += ",tb1.J101508 as tb1_J101508"
        strSql += ",tb1.J101509 as tb1_J101509"
        strSql += ",tb1.J101510 as tb1_J101510"
        strSql += ",tb1.J101511 as tb1_J101511"
        strSql += ",tb1.J101512 as tb1_J101512"
        strSql += ",tb1.J101513 as tb1_J101513"
        strSql += ",tb1.J101514 as tb1_J101514"
        strSql += ",tb1.J101515 as tb1_J101515"
        strSql += ",tb1.J101601 as tb1_J101601"
        strSql += ",tb1.J101602 as tb1_J101602"
        strSql += ",tb1.J101603 as tb1_J101603"
        strSql += ",tb1.J101604 as tb1_J101604"
        strSql += ",tb1.J101605 as tb1_J101605"
        strSql += ",tb1.J101606 as tb1_J101606"
        strSql += ",tb1.J101607 as tb1_J101607"
        strSql += ",tb1.J101608 as tb1_J101608"
        strSql += ",tb1.J101609 as tb1_J101609"
        strSql += ",tb1.J101610 as tb1_J101610"
        strSql += ",tb1.J101611 as tb1_J101611"
        strSql += ",tb1.J101612 as tb1_J101612"
        strSql += ",tb1.J101613 as tb1_J101613"
        strSql += ",tb1.J101614 as tb1_J101614"
        strSql += ",tb1.J101615 as tb1_J101615"
        strSql += ",tb1.J101701 as tb1_J101701"
        strSql += ",tb1.J101702 as tb1_J101702"
        strSql += ",tb1.J101703 as tb1_J101703"
        strSql += ",tb1.J101704 as tb1_J101704"
        strSql += ",tb1.J101705 as tb1_J101705"
        strSql += ",tb1.J101706 as tb1_J101706"
        strSql += ",tb1.J101707 as tb1_J101707"
        strSql += ",tb1.J101708 as tb1_J101708"
        strSql += ",tb1.J101709 as tb1_J101709"
        strSql += ",tb1.J101710 as tb1_J101710"
        strSql += ",tb1.J101711 as tb1_J101711"
        strSql += ",tb1.J101712 as tb1_J101712"
        strSql += ",tb1.J101713 as tb1_J101713"
        strSql += ",tb1.J101714 as tb1_J101714"
        strSql += ",tb1.J101715 as tb1_J101715"
        strSql += ",tb1.J101801 as tb1_J101801"
        strSql += ",tb1.J101802 as tb1_J101802"
        strSql += ",tb1.J101803 as tb1_J101803"
        strSql += ",tb1.J101804 as tb1_J101804"
        strSql += ",tb1.J101805 as tb1_J101805"
        strSql += ",tb1.J101806 as tb1_J101806"
        strSql += ",tb1.J101807 as tb1_J101807"
        strSql += ",tb1.J101808 as tb1_J101808"
        strSql += ",tb1.J101809 as tb1_J101809"
        strSql += ",tb1.J101810 as tb1_J101810"
        strSql += ",tb1.J101811 as tb1_J101811"
        strSql += ",tb1.J101812 as tb1_J101812"
        strSql += ",tb1.J101813 as tb1_J101813"
        strSql += ",tb1.J101814 as tb1_J101814"
        strSql += ",tb1.J101815 as tb1_J101815"
        strSql += ",tb1.J101901 as tb1_J101901"
        strSql += ",tb1.J101902 as tb1_J101902"
        strSql += ",tb1.J101903 as tb1_J101903"
        strSql += ",tb1.J101904 as tb1_J101904"
        strSql += ",tb1.J101905 as tb1_J101905"
        strSql += ",tb1.J101906 as tb1_J101906"
        strSql += ",tb1.J101907 as tb1_J101907"
        strSql += ",tb1.J101908 as tb1_J101908"
        strSql += ",tb1.J101909 as tb1_J101909"
        strSql += ",tb1.J101910 as tb1_J101910"
        strSql += ",tb1.J101911 as tb1_J101911"
        strSql += ",tb1.J101912 as tb1_J101912"
        strSql += ",tb1.J101913 as tb1_J101913"
        strSql += ",tb1.J101914 as tb1_J101914"
        strSql += ",tb1.J101915 as tb1_J101915"
        ' The J1161 family pairs with source column J0161 rather than continuing the J0010 to
        ' J0019 numbering.
        strSql += ",tb1.J116101 as tb1_J116101"
        strSql += ",tb1.J116102 as tb1_J116102"
        strSql += ",tb1.J116103 as tb1_J116103"
        strSql += ",tb1.J116104 as tb1_J116104"
        strSql += ",tb1.J116105 as tb1_J116105"
        strSql += ",tb1.J116106 as tb1_J116106"
        strSql += ",tb1.J116107 as tb1_J116107"
        strSql += ",tb1.J116108 as tb1_J116108"
        strSql += ",tb1.J116109 as tb1_J116109"
        strSql += ",tb1.J116110 as tb1_J116110"
        strSql += ",tb1.J116111 as tb1_J116111"
        strSql += ",tb1.J116112 as tb1_J116112"
        strSql += ",tb1.J116113 as tb1_J116113"
        strSql += ",tb1.J116114 as tb1_J116114"
        strSql += ",tb1.J116115 as tb1_J116115"
        ' tb2.DIV chooses which slot receives this row's values. J0010 through J0019 and J0161 are
        ' the values copied, each into its own family.
        strSql += ",tb2.DIV as tb2_DIV"
        strSql += ",tb2.J0010 as tb2_J0010"
        strSql += ",tb2.J0011 as tb2_J0011"
        strSql += ",tb2.J0012 as tb2_J0012"
        strSql += ",tb2.J0013 as tb2_J0013"
        strSql += ",tb2.J0014 as tb2_J0014"
        strSql += ",tb2.J0015 as tb2_J0015"
        strSql += ",tb2.J0016 as tb2_J0016"
        strSql += ",tb2.J0017 as tb2_J0017"
        strSql += ",tb2.J0018 as tb2_J0018"
        strSql += ",tb2.J0019 as tb2_J0019"
        strSql += ",tb2.J0161 as tb2_J0161"
        strSql += " from JISYFINP1 as tb1"
        ' The inner join drops target rows without a source row and source rows without a target
        ' row, so only keys present in both tables are updated. A target row with source rows for
        ' several DIVs comes back once per DIV.
        strSql += " inner join JISY08F11B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Limiting DIV to 1..15 matches the fifteen values tested in each If group below. A row
        ' whose DIV equals none of them would still produce an UPDATE, but one that sets only
        ' NENDO.
        strSql += " where tb2.DIV between 1 and 15"
        ' The year goes in as a quoted literal with apostrophes doubled, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is
        ' inserted unquoted, so TCD is compared as a number. Ordering by DIV runs the updates from
        ' slot 1 to slot 15; rows with the same DIV have no defined order, and if two share a key
        ' and DIV, the one updated last decides the slot.
        strSql += " and tb1.NENDO = '" & J07016FS5Quote(gﾈﾝﾄﾞ) & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The reader is consumed forward only. Each row builds and executes its own UPDATE
            ' before the next Read moves on.
            objRd = db.ExecuteSql2(strSql, -1)
            ' With no joined rows the loop is skipped and nothing is written, yet the method still
            ' reports success.
            If objRd.HasRows Then
                ' Do Until Not Read keeps looping while Read returns True, which means until the
                ' reader has moved past its last row.
                Do Until Not objRd.Read
                    ' SET opens by assigning NENDO its own current value, which is also the WHERE
                    ' value. This leaves the data unchanged but gives every later assignment a
                    ' preceding item, so each one can begin with a comma.
                    Dim sqlString As String = "UPDATE JISYFINP1 SET "
                    ' NENDO comes from the reader row, not from gﾈﾝﾄﾞ, although the SELECT filter
                    ' makes the two equal.
                    sqlString += " NENDO =  " & "'" + J07016FS5Quote(objRd("tb1_NENDO")) + "'"


                    ' Text family: tb2_J0010 goes to J1010nn, where nn is the DIV. It is quoted,
                    ' so a NULL source arrives as the empty literal '' and not as NULL. The
                    ' late-bound comparison of the Object field with an Integer selects exactly
                    ' one of the fifteen branches for a DIV from 1 to 15.
                    If objRd("tb2_DIV") = 1 Then
                        sqlString += ",J101001 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    ' For example, DIV = 2 appends ,J101002 =  'text'; the same one-branch choice
                    ' repeats in every group below.
                    If objRd("tb2_DIV") = 2 Then
                        sqlString += ",J101002 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    If objRd("tb2_DIV") = 3 Then
                        sqlString += ",J101003 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    If objRd("tb2_DIV") = 4 Then
                        sqlString += ",J101004 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    If objRd("tb2_DIV") = 5 Then
                        sqlString += ",J101005 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    If objRd("tb2_DIV") = 6 Then
                        sqlString += ",J101006 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    If objRd("tb2_DIV") = 7 Then
                        sqlString += ",J101007 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    If objRd("tb2_DIV") = 8 Then
                        sqlString += ",J101008 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    If objRd("tb2_DIV") = 9 Then
                        sqlString += ",J101009 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    If objRd("tb2_DIV") = 10 Then
                        sqlString += ",J101010 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    If objRd("tb2_DIV") = 11 Then
                        sqlString += ",J101011 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    If objRd("tb2_DIV") = 12 Then
                        sqlString += ",J101012 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    If objRd("tb2_DIV") = 13 Then
                        sqlString += ",J101013 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    If objRd("tb2_DIV") = 14 Then
                        sqlString += ",J101014 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If
                    If objRd("tb2_DIV") = 15 Then
                        sqlString += ",J101015 =  " & "'" + J07016FS5Quote(objRd("tb2_J0010")) + "'"
                    End If

                    ' nullPos marks where the unquoted numeric assignments begin. The NULL rewrite
                    ' after the last group works only on the text from here on, so quoted NENDO or
                    ' J0010 content that happens to contain the pattern of equals sign, two spaces
                    ' and comma is kept as written.
                    Dim nullPos As Integer = sqlString.Length
                    ' Numeric families: each of J0011 through J0019 and J0161 is appended unquoted
                    ' via ToString into the slot for the row's DIV. A DBNull value renders as
                    ' nothing, which leaves the equals sign and two spaces followed directly by
                    ' the next comma, and that is the pattern the rewrite turns into NULL.
                    If objRd("tb2_DIV") = 1 Then
                        sqlString += ",J101101 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 2 Then
                        sqlString += ",J101102 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 3 Then
                        sqlString += ",J101103 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 4 Then
                        sqlString += ",J101104 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 5 Then
                        sqlString += ",J101105 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 6 Then
                        sqlString += ",J101106 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 7 Then
                        sqlString += ",J101107 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 8 Then
                        sqlString += ",J101108 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 9 Then
                        sqlString += ",J101109 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 10 Then
                        sqlString += ",J101110 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 11 Then
                        sqlString += ",J101111 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 12 Then
                        sqlString += ",J101112 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 13 Then
                        sqlString += ",J101113 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 14 Then
                        sqlString += ",J101114 =  " & objRd("tb2_J0011").ToString
                    End If
                    If objRd("tb2_DIV") = 15 Then
                        sqlString += ",J101115 =  " & objRd("tb2_J0011").ToString
                    End If

                    ' J0012 fills family J1012, with the same slot choice and the same NULL
                    ' handling as the J0011 group.
                    If objRd("tb2_DIV") = 1 Then
                        sqlString += ",J101201 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 2 Then
                        sqlString += ",J101202 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 3 Then
                        sqlString += ",J101203 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 4 Then
                        sqlString += ",J101204 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 5 Then
                        sqlString += ",J101205 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 6 Then
                        sqlString += ",J101206 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 7 Then
                        sqlString += ",J101207 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 8 Then
                        sqlString += ",J101208 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 9 Then
                        sqlString += ",J101209 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 10 Then
                        sqlString += ",J101210 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 11 Then
                        sqlString += ",J101211 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 12 Then
                        sqlString += ",J101212 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 13 Then
                        sqlString += ",J101213 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 14 Then
                        sqlString += ",J101214 =  " & objRd("tb2_J0012").ToString
                    End If
                    If objRd("tb2_DIV") = 15 Then
                        sqlString += ",J101215 =  " & objRd("tb2_J0012").ToString
                    End If

                    ' J0013 fills family J1013; for DIV = 3 this group appends ,J101303 =
                    ' followed by the J0013 value.
                    If objRd("tb2_DIV") = 1 Then
                        sqlString += ",J101301 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 2 Then
                        sqlString += ",J101302 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 3 Then
                        sqlString += ",J101303 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 4 Then
                        sqlString += ",J101304 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 5 Then
                        sqlString += ",J101305 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 6 Then
                        sqlString += ",J101306 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 7 Then
                        sqlString += ",J101307 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 8 Then
                        sqlString += ",J101308 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 9 Then
                        sqlString += ",J101309 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 10 Then
                        sqlString += ",J101310 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 11 Then
                        sqlString += ",J101311 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 12 Then
                        sqlString += ",J101312 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 13 Then
                        sqlString += ",J101313 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 14 Then
                        sqlString += ",J101314 =  " & objRd("tb2_J0013").ToString
                    End If
                    If objRd("tb2_DIV") = 15 Then
                        sqlString += ",J101315 =  " & objRd("tb2_J0013").ToString
                    End If

                    ' J0014 fills family J1014 and is still inside the part after nullPos, so an
                    ' empty value here becomes NULL.
                    If objRd("tb2_DIV") = 1 Then
                        sqlString += ",J101401 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 2 Then
                        sqlString += ",J101402 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 3 Then
                        sqlString += ",J101403 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 4 Then
                        sqlString += ",J101404 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 5 Then
                        sqlString += ",J101405 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 6 Then
                        sqlString += ",J101406 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 7 Then
                        sqlString += ",J101407 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 8 Then
                        sqlString += ",J101408 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 9 Then
                        sqlString += ",J101409 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 10 Then
                        sqlString += ",J101410 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 11 Then
                        sqlString += ",J101411 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 12 Then
                        sqlString += ",J101412 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 13 Then
                        sqlString += ",J101413 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 14 Then
                        sqlString += ",J101414 =  " & objRd("tb2_J0014").ToString
                    End If
                    If objRd("tb2_DIV") = 15 Then
                        sqlString += ",J101415 =  " & objRd("tb2_J0014").ToString
                    End If

                    ' J0015 fills family J1015; only the branch whose number equals DIV
                    ' contributes, so one assignment per family is added.
                    If objRd("tb2_DIV") = 1 Then
                        sqlString += ",J101501 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 2 Then
                        sqlString += ",J101502 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 3 Then
                        sqlString += ",J101503 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 4 Then
                        sqlString += ",J101504 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 5 Then
                        sqlString += ",J101505 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 6 Then
                        sqlString += ",J101506 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 7 Then
                        sqlString += ",J101507 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 8 Then
                        sqlString += ",J101508 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 9 Then
                        sqlString += ",J101509 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 10 Then
                        sqlString += ",J101510 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 11 Then
                        sqlString += ",J101511 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 12 Then
                        sqlString += ",J101512 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 13 Then
                        sqlString += ",J101513 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 14 Then
                        sqlString += ",J101514 =  " & objRd("tb2_J0015").ToString
                    End If
                    If objRd("tb2_DIV") = 15 Then
                        sqlString += ",J101515 =  " & objRd("tb2_J0015").ToString
                    End If

                    ' J0016 fills family J1016, using the same per-DIV slot choice as the groups
                    ' above.
                    If objRd("tb2_DIV") = 1 Then
                        sqlString += ",J101601 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 2 Then
                        sqlString += ",J101602 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 3 Then
                        sqlString += ",J101603 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 4 Then
                        sqlString += ",J101604 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 5 Then
                        sqlString += ",J101605 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 6 Then
                        sqlString += ",J101606 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 7 Then
                        sqlString += ",J101607 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 8 Then
                        sqlString += ",J101608 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 9 Then
                        sqlString += ",J101609 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 10 Then
                        sqlString += ",J101610 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 11 Then
                        sqlString += ",J101611 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 12 Then
                        sqlString += ",J101612 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 13 Then
                        sqlString += ",J101613 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 14 Then
                        sqlString += ",J101614 =  " & objRd("tb2_J0016").ToString
                    End If
                    If objRd("tb2_DIV") = 15 Then
                        sqlString += ",J101615 =  " & objRd("tb2_J0016").ToString
                    End If

                    ' J0017 fills family J1017, using the same per-DIV slot choice as the groups
                    ' above.
                    If objRd("tb2_DIV") = 1 Then
                        sqlString += ",J101701 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 2 Then
                        sqlString += ",J101702 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 3 Then
                        sqlString += ",J101703 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 4 Then
                        sqlString += ",J101704 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 5 Then
                        sqlString += ",J101705 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 6 Then
                        sqlString += ",J101706 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 7 Then
                        sqlString += ",J101707 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 8 Then
                        sqlString += ",J101708 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 9 Then
                        sqlString += ",J101709 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 10 Then
                        sqlString += ",J101710 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 11 Then
                        sqlString += ",J101711 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 12 Then
                        sqlString += ",J101712 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 13 Then
                        sqlString += ",J101713 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 14 Then
                        sqlString += ",J101714 =  " & objRd("tb2_J0017").ToString
                    End If
                    If objRd("tb2_DIV") = 15 Then
                        sqlString += ",J101715 =  " & objRd("tb2_J0017").ToString
                    End If

                    ' J0018 fills family J1018, using the same per-DIV slot choice as the groups
                    ' above.
                    If objRd("tb2_DIV") = 1 Then
                        sqlString += ",J101801 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 2 Then
                        sqlString += ",J101802 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 3 Then
                        sqlString += ",J101803 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 4 Then
                        sqlString += ",J101804 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 5 Then
                        sqlString += ",J101805 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 6 Then
                        sqlString += ",J101806 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 7 Then
                        sqlString += ",J101807 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 8 Then
                        sqlString += ",J101808 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 9 Then
                        sqlString += ",J101809 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 10 Then
                        sqlString += ",J101810 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 11 Then
                        sqlString += ",J101811 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 12 Then
                        sqlString += ",J101812 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 13 Then
                        sqlString += ",J101813 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 14 Then
                        sqlString += ",J101814 =  " & objRd("tb2_J0018").ToString
                    End If
                    If objRd("tb2_DIV") = 15 Then
                        sqlString += ",J101815 =  " & objRd("tb2_J0018").ToString
                    End If

                    ' J0019 fills family J1019, the last of the J1010 to J1019 run.
                    If objRd("tb2_DIV") = 1 Then
                        sqlString += ",J101901 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 2 Then
                        sqlString += ",J101902 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 3 Then
                        sqlString += ",J101903 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 4 Then
                        sqlString += ",J101904 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 5 Then
                        sqlString += ",J101905 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 6 Then
                        sqlString += ",J101906 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 7 Then
                        sqlString += ",J101907 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 8 Then
                        sqlString += ",J101908 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 9 Then
                        sqlString += ",J101909 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 10 Then
                        sqlString += ",J101910 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 11 Then
                        sqlString += ",J101911 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 12 Then
                        sqlString += ",J101912 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 13 Then
                        sqlString += ",J101913 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 14 Then
                        sqlString += ",J101914 =  " & objRd("tb2_J0019").ToString
                    End If
                    If objRd("tb2_DIV") = 15 Then
                        sqlString += ",J101915 =  " & objRd("tb2_J0019").ToString
                    End If

                    ' J0161 is the final group, so its assignment ends the SET list. The rewrite
                    ' appends one comma so that even this last empty value is followed by a comma
                    ' and matches the pattern; TrimEnd then strips that extra comma.
                    If objRd("tb2_DIV") = 1 Then
                        sqlString += ",J116101 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 2 Then
                        sqlString += ",J116102 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 3 Then
                        sqlString += ",J116103 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 4 Then
                        sqlString += ",J116104 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 5 Then
                        sqlString += ",J116105 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 6 Then
                        sqlString += ",J116106 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 7 Then
                        sqlString += ",J116107 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 8 Then
                        sqlString += ",J116108 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 9 Then
                        sqlString += ",J116109 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 10 Then
                        sqlString += ",J116110 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 11 Then
                        sqlString += ",J116111 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 12 Then
                        sqlString += ",J116112 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 13 Then
                        sqlString += ",J116113 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 14 Then
                        sqlString += ",J116114 =  " & objRd("tb2_J0161").ToString
                    End If
                    If objRd("tb2_DIV") = 15 Then
                        sqlString += ",J116115 =  " & objRd("tb2_J0161").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sqlString = sqlString.Substring(0, nullPos) & (sqlString.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' Trace for DIV = 2 with J0011 = 5 and J0012 NULL: the tail after nullPos
                    ' reads ,J101102 =  5,J101202 =  ,... and gets a comma appended. The empty
                    ' J101202 assignment becomes J101202 =  NULL, and the trailing comma is
                    ' trimmed before this WHERE clause is added. The WHERE repeats the joined
                    ' row's key, with TCD and HCD unquoted.
                    sqlString += " where NENDO = " & "'" & J07016FS5Quote(objRd("tb1_NENDO")) & "'" & " and TCD = " & objRd("tb1_TCD") & " and HCD = " & objRd("tb1_HCD") & ";"

                    ' Each UPDATE runs at once, while the reader still sits on its row. This
                    ' method opens no transaction of its own, so an exception on a later row does
                    ' not undo UPDATEs it has already issued.
                    db.ExecuteSql(sqlString, -1)
                Loop
            End If
            ' Reached only when every joined row has been read and its UPDATE executed without an
            ' exception.
            blnRet = True
        Catch ex As Exception
            ' A failure from the query, a field lookup, a comparison or an UPDATE is rethrown with
            ' the method name prefixed to the message. The original exception is kept as
            ' InnerException.
            Throw New Exception("J07016FS5 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure; the Nothing check covers the case where the query
            ' threw before a reader existed.
            If objRd IsNot Nothing Then
                objRd.Dispose()
            End If
        End Try

        Return blnRet
    End Function

    ''' <summary>
    ''' Turns any value into the content of an SQL string literal. Convert.ToString maps Nothing and
    ''' DBNull to an empty string, and each apostrophe is doubled, so O'K becomes O''K. The caller
    ''' supplies the surrounding quotes.
    ''' </summary>
    Private Function J07016FS5Quote(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

End Class

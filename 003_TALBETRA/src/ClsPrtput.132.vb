' Copies per-division values from JISY09F21 into the matching JISYFINP1 rows for one NENDO and
' TCD. It reads a join of the two tables and runs one UPDATE for each joined row. Each joined row
' carries a DIV from 1 to 9. DIV picks the last two digits of the target column, and the source
' column J001k picks the digit before them, so DIV 4 fills J101004, J101104 … J101904. The text
' value J0010 is quoted with its single quotes doubled, while J0011–J0019 are spliced in unquoted
' and empty renderings become NULL. Failures come out as an exception prefixed with the method
' name, and the reader is disposed on every path.
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.AspNet.Identity


Partial Public Class ClsPrtput
    ''' <summary>
    '''工事情報入力（更新）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J08021FS5() As Boolean
        ' The reader is declared outside the Try so the Finally block can dispose it; it stays
        ' Nothing if the query call itself throws, which the Finally checks for.
        Dim odr As OdbcDataReader = Nothing

#Region "tb2_DIVが該当するカラムにUPDATEを行う"
        ' The select gives every column an alias prefixed with its table, tb1_ or tb2_, because
        ' both tables share NENDO, TCD and HCD and the loop reads fields by alias.
        Dim cmdtext As String = "select "
        cmdtext &= " tb1.NENDO as tb1_NENDO"
        cmdtext &= ",tb1.TCD as tb1_TCD"
        cmdtext &= ",tb1.HCD as tb1_HCD"

        ' The J101 column names follow the pattern J101 + k + two-digit division: k (0–9) matches
        ' the tb2 source column J001k and the last two digits run from 01 to 15. The loop below
        ' writes divisions 01 to 09.
        cmdtext &= ",tb1.J101001 as tb1_J101001"
        cmdtext &= ",tb1.J101002 as tb1_J101002"
        cmdtext &= ",tb1.J101003 as tb1_J101003"
        cmdtext &= ",tb1.J101004 as tb1_J101004"
        cmdtext &= ",tb1.J101005 as tb1_J101005"
        cmdtext &= ",tb1.J101006 as tb1_J101006"
        cmdtext &= ",tb1.J101007 as tb1_J101007"
        cmdtext &= ",tb1.J101008 as tb1_J101008"
        cmdtext &= ",tb1.J101009 as tb1_J101009"
        cmdtext &= ",tb1.J101010 as tb1_J101010"
        cmdtext &= ",tb1.J101011 as tb1_J101011"
        cmdtext &= ",tb1.J101012 as tb1_J101012"
        cmdtext &= ",tb1.J101013 as tb1_J101013"
        cmdtext &= ",tb1.J101014 as tb1_J101014"
        cmdtext &= ",tb1.J101015 as tb1_J101015"
        cmdtext &= ",tb1.J101101 as tb1_J101101"
        cmdtext &= ",tb1.J101102 as tb1_J101102"
        cmdtext &= ",tb1.J101103 as tb1_J101103"
        cmdtext &= ",tb1.J101104 as tb1_J101104"
        cmdtext &= ",tb1.J101105 as tb1_J101105"
        cmdtext &= ",tb1.J101106 as tb1_J101106"
        cmdtext &= ",tb1.J101107 as tb1_J101107"
        cmdtext &= ",tb1.J101108 as tb1_J101108"
        cmdtext &= ",tb1.J101109 as tb1_J101109"
        cmdtext &= ",tb1.J101110 as tb1_J101110"
        cmdtext &= ",tb1.J101111 as tb1_J101111"
        cmdtext &= ",tb1.J101112 as tb1_J101112"
        cmdtext &= ",tb1.J101113 as tb1_J101113"
        cmdtext &= ",tb1.J101114 as tb1_J101114"
        cmdtext &= ",tb1.J101115 as tb1_J101115"
        cmdtext &= ",tb1.J101201 as tb1_J101201"
        cmdtext &= ",tb1.J101202 as tb1_J101202"
        cmdtext &= ",tb1.J101203 as tb1_J101203"
        cmdtext &= ",tb1.J101204 as tb1_J101204"
        cmdtext &= ",tb1.J101205 as tb1_J101205"
        cmdtext &= ",tb1.J101206 as tb1_J101206"
        cmdtext &= ",tb1.J101207 as tb1_J101207"
        cmdtext &= ",tb1.J101208 as tb1_J101208"
        cmdtext &= ",tb1.J101209 as tb1_J101209"
        cmdtext &= ",tb1.J101210 as tb1_J101210"
        cmdtext &= ",tb1.J101211 as tb1_J101211"
        cmdtext &= ",tb1.J101212 as tb1_J101212"
        cmdtext &= ",tb1.J101213 as tb1_J101213"
        cmdtext &= ",tb1.J101214 as tb1_J101214"
        cmdtext &= ",tb1.J101215 as tb1_J101215"
        cmdtext &= ",tb1.J101301 as tb1_J101301"
        cmdtext &= ",tb1.J101302 as tb1_J101302"
        cmdtext &= ",tb1.J101303 as tb1_J101303"
        cmdtext &= ",tb1.J101304 as tb1_J101304"
        cmdtext &= ",tb1.J101305 as tb1_J101305"
        cmdtext &= ",tb1.J101306 as tb1_J101306"
        cmdtext &= ",tb1.J101307 as tb1_J101307"
        cmdtext &= ",tb1.J101308 as tb1_J101308"
        cmdtext &= ",tb1.J101309 as tb1_J101309"
        cmdtext &= ",tb1.J101310 as tb1_J101310"
        cmdtext &= ",tb1.J101311 as tb1_J101311"
        cmdtext &= ",tb1.J101312 as tb1_J101312"
        cmdtext &= ",tb1.J101313 as tb1_J101313"
        cmdtext &= ",tb1.J101314 as tb1_J101314"
        cmdtext &= ",tb1.J101315 as tb1_J101315"
        cmdtext &= ",tb1.J101401 as tb1_J101401"
        cmdtext &= ",tb1.J101402 as tb1_J101402"
        cmdtext &= ",tb1.J101403 as tb1_J101403"
        cmdtext &= ",tb1.J101404 as tb1_J101404"
        cmdtext &= ",tb1.J101405 as tb1_J101405"
        cmdtext &= ",tb1.J101406 as tb1_J101406"
        cmdtext &= ",tb1.J101407 as tb1_J101407"
        cmdtext &= ",tb1.J101408 as tb1_J101408"
        cmdtext &= ",tb1.J101409 as tb1_J101409"
        cmdtext &= ",tb1.J101410 as tb1_J101410"
        cmdtext &= ",tb1.J101411 as tb1_J101411"
        cmdtext &= ",tb1.J101412 as tb1_J101412"
        cmdtext &= ",tb1.J101413 as tb1_J101413"
        cmdtext &= ",tb1.J101414 as tb1_J101414"
        cmdtext &= ",tb1.J101415 as tb1_J101415"
        cmdtext &= ",tb1.J101501 as tb1_J101501"
        cmdtext &= ",tb1.J101502 as tb1_J101502"
        cmdtext &= ",tb1.J101503 as tb1_J101503"
        cmdtext &= ",tb1.J101504 as tb1_J101504"
        cmdtext &= ",tb1.J101505 as tb1_J101505"
        cmdtext &= ",tb1.J101506 as tb1_J101506"
        cmdtext &= ",tb1.J101507 as tb1_J101507"
        cmdtext &= ",tb1.J101508 as tb1_J101508"
        cmdtext &= ",tb1.J101509 as tb1_J101509"
        cmdtext &= ",tb1.J101510 as tb1_J101510"
        cmdtext &= ",tb1.J101511 as tb1_J101511"
        cmdtext &= ",tb1.J101512 as tb1_J101512"
        cmdtext &= ",tb1.J101513 as tb1_J101513"
        cmdtext &= ",tb1.J101514 as tb1_J101514"
        cmdtext &= ",tb1.J101515 as tb1_J101515"
        cmdtext &= ",tb1.J101601 as tb1_J101601"
        cmdtext &= ",tb1.J101602 as tb1_J101602"
        cmdtext &= ",tb1.J101603 as tb1_J101603"
        cmdtext &= ",tb1.J101604 as tb1_J101604"
        cmdtext &= ",tb1.J101605 as tb1_J101605"
        cmdtext &= ",tb1.J101606 as tb1_J101606"
        cmdtext &= ",tb1.J101607 as tb1_J101607"
        cmdtext &= ",tb1.J101608 as tb1_J101608"
        cmdtext &= ",tb1.J101609 as tb1_J101609"
        cmdtext &= ",tb1.J101610 as tb1_J101610"
        cmdtext &= ",tb1.J101611 as tb1_J101611"
        cmdtext &= ",tb1.J101612 as tb1_J101612"
        cmdtext &= ",tb1.J101613 as tb1_J101613"
        cmdtext &= ",tb1.J101614 as tb1_J101614"
        cmdtext &= ",tb1.J101615 as tb1_J101615"
        cmdtext &= ",tb1.J101701 as tb1_J101701"
        cmdtext &= ",tb1.J101702 as tb1_J101702"
        cmdtext &= ",tb1.J101703 as tb1_J101703"
        cmdtext &= ",tb1.J101704 as tb1_J101704"
        cmdtext &= ",tb1.J101705 as tb1_J101705"
        cmdtext &= ",tb1.J101706 as tb1_J101706"
        cmdtext &= ",tb1.J101707 as tb1_J101707"
        cmdtext &= ",tb1.J101708 as tb1_J101708"
        cmdtext &= ",tb1.J101709 as tb1_J101709"
        cmdtext &= ",tb1.J101710 as tb1_J101710"
        cmdtext &= ",tb1.J101711 as tb1_J101711"
        cmdtext &= ",tb1.J101712 as tb1_J101712"
        cmdtext &= ",tb1.J101713 as tb1_J101713"
        cmdtext &= ",tb1.J101714 as tb1_J101714"
        cmdtext &= ",tb1.J101715 as tb1_J101715"
        cmdtext &= ",tb1.J101801 as tb1_J101801"
        cmdtext &= ",tb1.J101802 as tb1_J101802"
        cmdtext &= ",tb1.J101803 as tb1_J101803"
        cmdtext &= ",tb1.J101804 as tb1_J101804"
        cmdtext &= ",tb1.J101805 as tb1_J101805"
        cmdtext &= ",tb1.J101806 as tb1_J101806"
        cmdtext &= ",tb1.J101807 as tb1_J101807"
        cmdtext &= ",tb1.J101808 as tb1_J101808"
        cmdtext &= ",tb1.J101809 as tb1_J101809"
        cmdtext &= ",tb1.J101810 as tb1_J101810"
        cmdtext &= ",tb1.J101811 as tb1_J101811"
        cmdtext &= ",tb1.J101812 as tb1_J101812"
        cmdtext &= ",tb1.J101813 as tb1_J101813"
        cmdtext &= ",tb1.J101814 as tb1_J101814"
        cmdtext &= ",tb1.J101815 as tb1_J101815"
        cmdtext &= ",tb1.J101901 as tb1_J101901"
        cmdtext &= ",tb1.J101902 as tb1_J101902"
        cmdtext &= ",tb1.J101903 as tb1_J101903"
        cmdtext &= ",tb1.J101904 as tb1_J101904"
        cmdtext &= ",tb1.J101905 as tb1_J101905"
        cmdtext &= ",tb1.J101906 as tb1_J101906"
        cmdtext &= ",tb1.J101907 as tb1_J101907"
        cmdtext &= ",tb1.J101908 as tb1_J101908"
        cmdtext &= ",tb1.J101909 as tb1_J101909"
        cmdtext &= ",tb1.J101910 as tb1_J101910"
        cmdtext &= ",tb1.J101911 as tb1_J101911"
        cmdtext &= ",tb1.J101912 as tb1_J101912"
        cmdtext &= ",tb1.J101913 as tb1_J101913"
        cmdtext &= ",tb1.J101914 as tb1_J101914"
        cmdtext &= ",tb1.J101915 as tb1_J101915"

        ' tb2 supplies the division number and the ten values J0010–J0019 that are copied into
        ' tb1; J0010 is written as quoted text and J0011–J0019 are written unquoted.
        cmdtext &= ",tb2.DIV as tb2_DIV"
        cmdtext &= ",tb2.J0010 as tb2_J0010"
        cmdtext &= ",tb2.J0011 as tb2_J0011"
        cmdtext &= ",tb2.J0012 as tb2_J0012"
        cmdtext &= ",tb2.J0013 as tb2_J0013"
        cmdtext &= ",tb2.J0014 as tb2_J0014"
        cmdtext &= ",tb2.J0015 as tb2_J0015"
        cmdtext &= ",tb2.J0016 as tb2_J0016"
        cmdtext &= ",tb2.J0017 as tb2_J0017"
        cmdtext &= ",tb2.J0018 as tb2_J0018"
        cmdtext &= ",tb2.J0019 as tb2_J0019"

        ' The join has tb1 as the target table of the UPDATEs below and tb2 as the source of the
        ' copied values.
        cmdtext &= " from JISYFINP1 as tb1"
        ' The inner join keeps only tb1 rows that have a tb2 row with the same NENDO, TCD and HCD;
        ' tb1 rows without one are not touched here. A tb1 row with several tb2 rows appears once
        ' per DIV and so receives several UPDATEs.
        cmdtext &= " inner join JISY09F21 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Limiting DIV to 1–9 means each row read matches exactly one branch in each of the ten If
        ' groups below, so every UPDATE sets ten columns besides NENDO.
        cmdtext &= " where tb2.DIV between 1 and 9"
        ' The year filter is quoted as text, while the TCD filter is inserted as a bare value.
        ' Ordering by DIV fixes the order in which the UPDATEs run. Rows sharing one key and one
        ' DIV have no set order, and whichever runs last wins.
        cmdtext &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "'" & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' ExecuteSql2 returns the reader that the loop below walks row by row.
            odr = db.ExecuteSql2(cmdtext, -1)
            ' With no joined rows nothing is updated, and the method still returns True.
            If odr.HasRows() Then
                Do While odr.Read()

                    ' A fresh statement is built for each joined row, so each UPDATE touches only
                    ' the columns for that row's DIV.
                    Dim strSql As String = "UPDATE JISYFINP1 SET "
                    ' Setting NENDO to its own value leaves the column unchanged but gives the SET
                    ' list a first item. Because of it, each later assignment can start with a
                    ' comma without checking whether it is the first.
                    strSql += " NENDO =  " & "'" + odr("tb1_NENDO") + "'"

                    ' J0010 goes to J10100d, where d is DIV. Its single quotes are doubled so the
                    ' value stays inside one quoted literal; for example, it's becomes 'it''s'.
                    If odr("tb2_DIV") = 1 Then
                        strSql += ",J101001 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odr("tb2_DIV") = 2 Then
                        strSql += ",J101002 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odr("tb2_DIV") = 3 Then
                        strSql += ",J101003 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odr("tb2_DIV") = 4 Then
                        strSql += ",J101004 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odr("tb2_DIV") = 5 Then
                        strSql += ",J101005 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odr("tb2_DIV") = 6 Then
                        strSql += ",J101006 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odr("tb2_DIV") = 7 Then
                        strSql += ",J101007 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odr("tb2_DIV") = 8 Then
                        strSql += ",J101008 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odr("tb2_DIV") = 9 Then
                        strSql += ",J101009 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If


                    ' nullPos marks where the unquoted assignments begin. The NULL substitution
                    ' further down rewrites only text after this point, so a J0010 text that
                    ' happens to contain the pattern it searches for is never changed.
                    Dim nullPos As Integer = strSql.Length
                    ' From here each group copies one of J0011–J0019 into J101k0d without quotes,
                    ' so the value goes into the SQL exactly as ToString renders it. A database
                    ' NULL renders as an empty string and leaves a bare "=  " that is patched
                    ' below.
                    If odr("tb2_DIV") = 1 Then
                        strSql += ",J101101 =  " & odr("tb2_J0011").ToString
                    End If

                    If odr("tb2_DIV") = 2 Then
                        strSql += ",J101102 =  " & odr("tb2_J0011").ToString
                    End If

                    If odr("tb2_DIV") = 3 Then
                        strSql += ",J101103 =  " & odr("tb2_J0011").ToString
                    End If

                    If odr("tb2_DIV") = 4 Then
                        strSql += ",J101104 =  " & odr("tb2_J0011").ToString
                    End If

                    If odr("tb2_DIV") = 5 Then
                        strSql += ",J101105 =  " & odr("tb2_J0011").ToString
                    End If

                    If odr("tb2_DIV") = 6 Then
                        strSql += ",J101106 =  " & odr("tb2_J0011").ToString
                    End If

                    If odr("tb2_DIV") = 7 Then
                        strSql += ",J101107 =  " & odr("tb2_J0011").ToString
                    End If

                    If odr("tb2_DIV") = 8 Then
                        strSql += ",J101108 =  " & odr("tb2_J0011").ToString
                    End If

                    If odr("tb2_DIV") = 9 Then
                        strSql += ",J101109 =  " & odr("tb2_J0011").ToString
                    End If


                    ' J0012 is copied into J1012 + DIV the same way; for example, DIV 7 writes
                    ' J101207.
                    If odr("tb2_DIV") = 1 Then
                        strSql += ",J101201 =  " & odr("tb2_J0012").ToString
                    End If

                    If odr("tb2_DIV") = 2 Then
                        strSql += ",J101202 =  " & odr("tb2_J0012").ToString
                    End If

                    If odr("tb2_DIV") = 3 Then
                        strSql += ",J101203 =  " & odr("tb2_J0012").ToString
                    End If

                    If odr("tb2_DIV") = 4 Then
                        strSql += ",J101204 =  " & odr("tb2_J0012").ToString
                    End If

                    If odr("tb2_DIV") = 5 Then
                        strSql += ",J101205 =  " & odr("tb2_J0012").ToString
                    End If

                    If odr("tb2_DIV") = 6 Then
                        strSql += ",J101206 =  " & odr("tb2_J0012").ToString
                    End If

                    If odr("tb2_DIV") = 7 Then
                        strSql += ",J101207 =  " & odr("tb2_J0012").ToString
                    End If

                    If odr("tb2_DIV") = 8 Then
                        strSql += ",J101208 =  " & odr("tb2_J0012").ToString
                    End If

                    If odr("tb2_DIV") = 9 Then
                        strSql += ",J101209 =  " & odr("tb2_J0012").ToString
                    End If


                    ' J0013 is copied into J1013 + DIV; for example, DIV 2 writes J101302.
                    If odr("tb2_DIV") = 1 Then
                        strSql += ",J101301 =  " & odr("tb2_J0013").ToString
                    End If

                    If odr("tb2_DIV") = 2 Then
                        strSql += ",J101302 =  " & odr("tb2_J0013").ToString
                    End If

                    If odr("tb2_DIV") = 3 Then
                        strSql += ",J101303 =  " & odr("tb2_J0013").ToString
                    End If

                    If odr("tb2_DIV") = 4 Then
                        strSql += ",J101304 =  " & odr("tb2_J0013").ToString
                    End If

                    If odr("tb2_DIV") = 5 Then
                        strSql += ",J101305 =  " & odr("tb2_J0013").ToString
                    End If

                    If odr("tb2_DIV") = 6 Then
                        strSql += ",J101306 =  " & odr("tb2_J0013").ToString
                    End If

                    If odr("tb2_DIV") = 7 Then
                        strSql += ",J101307 =  " & odr("tb2_J0013").ToString
                    End If

                    If odr("tb2_DIV") = 8 Then
                        strSql += ",J101308 =  " & odr("tb2_J0013").ToString
                    End If

                    If odr("tb2_DIV") = 9 Then
                        strSql += ",J101309 =  " & odr("tb2_J0013").ToString
                    End If


                    ' J0014 is copied into J1014 + DIV, unquoted like the groups before it.
                    If odr("tb2_DIV") = 1 Then
                        strSql += ",J101401 =  " & odr("tb2_J0014").ToString
                    End If

                    If odr("tb2_DIV") = 2 Then
                        strSql += ",J101402 =  " & odr("tb2_J0014").ToString
                    End If

                    If odr("tb2_DIV") = 3 Then
                        strSql += ",J101403 =  " & odr("tb2_J0014").ToString
                    End If

                    If odr("tb2_DIV") = 4 Then
                        strSql += ",J101404 =  " & odr("tb2_J0014").ToString
                    End If

                    If odr("tb2_DIV") = 5 Then
                        strSql += ",J101405 =  " & odr("tb2_J0014").ToString
                    End If

                    If odr("tb2_DIV") = 6 Then
                        strSql += ",J101406 =  " & odr("tb2_J0014").ToString
                    End If

                    If odr("tb2_DIV") = 7 Then
                        strSql += ",J101407 =  " & odr("tb2_J0014").ToString
                    End If

                    If odr("tb2_DIV") = 8 Then
                        strSql += ",J101408 =  " & odr("tb2_J0014").ToString
                    End If

                    If odr("tb2_DIV") = 9 Then
                        strSql += ",J101409 =  " & odr("tb2_J0014").ToString
                    End If


                    ' J0015 is copied into J1015 + DIV.
                    If odr("tb2_DIV") = 1 Then
                        strSql += ",J101501 =  " & odr("tb2_J0015").ToString
                    End If

                    If odr("tb2_DIV") = 2 Then
                        strSql += ",J101502 =  " & odr("tb2_J0015").ToString
                    End If

                    If odr("tb2_DIV") = 3 Then
                        strSql += ",J101503 =  " & odr("tb2_J0015").ToString
                    End If

                    If odr("tb2_DIV") = 4 Then
                        strSql += ",J101504 =  " & odr("tb2_J0015").ToString
                    End If

                    If odr("tb2_DIV") = 5 Then
                        strSql += ",J101505 =  " & odr("tb2_J0015").ToString
                    End If

                    If odr("tb2_DIV") = 6 Then
                        strSql += ",J101506 =  " & odr("tb2_J0015").ToString
                    End If

                    If odr("tb2_DIV") = 7 Then
                        strSql += ",J101507 =  " & odr("tb2_J0015").ToString
                    End If

                    If odr("tb2_DIV") = 8 Then
                        strSql += ",J101508 =  " & odr("tb2_J0015").ToString
                    End If

                    If odr("tb2_DIV") = 9 Then
                        strSql += ",J101509 =  " & odr("tb2_J0015").ToString
                    End If

                    ' J0016 is copied into J1016 + DIV.
                    If odr("tb2_DIV") = 1 Then
                        strSql += ",J101601 =  " & odr("tb2_J0016").ToString
                    End If

                    If odr("tb2_DIV") = 2 Then
                        strSql += ",J101602 =  " & odr("tb2_J0016").ToString
                    End If

                    If odr("tb2_DIV") = 3 Then
                        strSql += ",J101603 =  " & odr("tb2_J0016").ToString
                    End If

                    If odr("tb2_DIV") = 4 Then
                        strSql += ",J101604 =  " & odr("tb2_J0016").ToString
                    End If

                    If odr("tb2_DIV") = 5 Then
                        strSql += ",J101605 =  " & odr("tb2_J0016").ToString
                    End If

                    If odr("tb2_DIV") = 6 Then
                        strSql += ",J101606 =  " & odr("tb2_J0016").ToString
                    End If

                    If odr("tb2_DIV") = 7 Then
                        strSql += ",J101607 =  " & odr("tb2_J0016").ToString
                    End If

                    If odr("tb2_DIV") = 8 Then
                        strSql += ",J101608 =  " & odr("tb2_J0016").ToString
                    End If

                    If odr("tb2_DIV") = 9 Then
                        strSql += ",J101609 =  " & odr("tb2_J0016").ToString
                    End If


                    ' J0017 is copied into J1017 + DIV.
                    If odr("tb2_DIV") = 1 Then
                        strSql += ",J101701 =  " & odr("tb2_J0017").ToString
                    End If

                    If odr("tb2_DIV") = 2 Then
                        strSql += ",J101702 =  " & odr("tb2_J0017").ToString
                    End If

                    If odr("tb2_DIV") = 3 Then
                        strSql += ",J101703 =  " & odr("tb2_J0017").ToString
                    End If

                    If odr("tb2_DIV") = 4 Then
                        strSql += ",J101704 =  " & odr("tb2_J0017").ToString
                    End If

                    If odr("tb2_DIV") = 5 Then
                        strSql += ",J101705 =  " & odr("tb2_J0017").ToString
                    End If

                    If odr("tb2_DIV") = 6 Then
                        strSql += ",J101706 =  " & odr("tb2_J0017").ToString
                    End If

                    If odr("tb2_DIV") = 7 Then
                        strSql += ",J101707 =  " & odr("tb2_J0017").ToString
                    End If

                    If odr("tb2_DIV") = 8 Then
                        strSql += ",J101708 =  " & odr("tb2_J0017").ToString
                    End If

                    If odr("tb2_DIV") = 9 Then
                        strSql += ",J101709 =  " & odr("tb2_J0017").ToString
                    End If


                    ' J0018 is copied into J1018 + DIV.
                    If odr("tb2_DIV") = 1 Then
                        strSql += ",J101801 =  " & odr("tb2_J0018").ToString
                    End If

                    If odr("tb2_DIV") = 2 Then
                        strSql += ",J101802 =  " & odr("tb2_J0018").ToString
                    End If

                    If odr("tb2_DIV") = 3 Then
                        strSql += ",J101803 =  " & odr("tb2_J0018").ToString
                    End If

                    If odr("tb2_DIV") = 4 Then
                        strSql += ",J101804 =  " & odr("tb2_J0018").ToString
                    End If

                    If odr("tb2_DIV") = 5 Then
                        strSql += ",J101805 =  " & odr("tb2_J0018").ToString
                    End If

                    If odr("tb2_DIV") = 6 Then
                        strSql += ",J101806 =  " & odr("tb2_J0018").ToString
                    End If

                    If odr("tb2_DIV") = 7 Then
                        strSql += ",J101807 =  " & odr("tb2_J0018").ToString
                    End If

                    If odr("tb2_DIV") = 8 Then
                        strSql += ",J101808 =  " & odr("tb2_J0018").ToString
                    End If

                    If odr("tb2_DIV") = 9 Then
                        strSql += ",J101809 =  " & odr("tb2_J0018").ToString
                    End If


                    ' The last group, J0019 into J1019 + DIV, ends the SET list. No trailing comma
                    ' is written here; the NULL step below adds one and removes it again.
                    If odr("tb2_DIV") = 1 Then
                        strSql += ",J101901 =  " & odr("tb2_J0019").ToString
                    End If

                    If odr("tb2_DIV") = 2 Then
                        strSql += ",J101902 =  " & odr("tb2_J0019").ToString
                    End If

                    If odr("tb2_DIV") = 3 Then
                        strSql += ",J101903 =  " & odr("tb2_J0019").ToString
                    End If

                    If odr("tb2_DIV") = 4 Then
                        strSql += ",J101904 =  " & odr("tb2_J0019").ToString
                    End If

                    If odr("tb2_DIV") = 5 Then
                        strSql += ",J101905 =  " & odr("tb2_J0019").ToString
                    End If

                    If odr("tb2_DIV") = 6 Then
                        strSql += ",J101906 =  " & odr("tb2_J0019").ToString
                    End If

                    If odr("tb2_DIV") = 7 Then
                        strSql += ",J101907 =  " & odr("tb2_J0019").ToString
                    End If

                    If odr("tb2_DIV") = 8 Then
                        strSql += ",J101908 =  " & odr("tb2_J0019").ToString
                    End If

                    If odr("tb2_DIV") = 9 Then
                        strSql += ",J101909 =  " & odr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSql = strSql.Substring(0, nullPos) & (strSql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause targets the one tb1 key of the current joined row. NENDO is
                    ' quoted, and TCD and HCD are bare values, the same way the select filter
                    ' treats TCD.
                    strSql += " where NENDO = " & "'" & odr("tb1_NENDO") & "'" & " and TCD = " & odr("tb1_TCD") & " and HCD = " & odr("tb1_HCD") & ";"

                    ' Each UPDATE runs as soon as it is built. This method opens no transaction,
                    ' so rows updated before a failure are not rolled back here.
                    db.ExecuteSql(strSql, -1)
                Loop
            End If

            ' True is the only value returned; every failure leaves through the exception below
            ' instead.
            Return True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers can see which step failed and still reach the cause.
            Throw New Exception("J08021FS5 " & ex.Message, ex)
        Finally
            ' Disposing in Finally closes the reader on success, on an empty result and on error.
            ' The Nothing check covers a failure before ExecuteSql2 returned a reader.
            If odr IsNot Nothing Then
                odr.Dispose()
            End If
        End Try
#End Region

    End Function

End Class

' Copies per-division values from JISY08F41 into slot-numbered columns of the matching JISYFINP3
' row, for the NENDO held in gﾈﾝﾄﾞ and the TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One select joins the two
' tables on NENDO, TCD and HCD and keeps only DIV 19 to 27. Each joined row is then turned into
' its own UPDATE and run through db.ExecuteSql while the reader is still open. The DIV value picks
' the two-digit column suffix (DIV minus 18), so every division writes a different column set, and
' several divisions for one HCD add up in the same JISYFINP3 row. Both globals must be set before
' the call.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once the select and every generated update have run, including when no joined
    ''' row exists. Any failure is rethrown rather than reported as False, so a caller only ever
    ''' sees True or an exception.
    ''' </summary>
    Public Function J07041FS7() As Boolean
        '---------------------------------------------------------------------------
        '　機能：区分19～27の値をJISYFINP3の該当項目へ反映
        '　引数：
        '　戻値：True:更新
        '---------------------------------------------------------------------------
        Dim tbl As OdbcDataReader = Nothing
        ' Set to True only as the last step of the Try. The Catch always rethrows, so this
        ' starting False is never what the method returns.
        Dim rtn As Boolean = False

        ' Builds the join query. Every column gets a tb1_ or tb2_ alias so that the loop can read
        ' same-named columns of the two tables apart, for example tb1_NENDO versus tb2's NENDO,
        ' which is used only as a join key.
        Dim sql As New System.Text.StringBuilder
        sql.Append("select ")
        sql.Append(" tb1.NENDO as tb1_NENDO")
        sql.Append(",tb1.TCD as tb1_TCD")
        sql.Append(",tb1.HCD as tb1_HCD")
        ' Target columns are named J30, then the two digits of the tb2 field they receive (10 for
        ' J0010, 11 for J0011 and so on), then a two-digit slot. The select lists slots 01 to 15
        ' for each group, while the updates below write only slots 01 to 09.
        sql.Append(",tb1.J301001 as tb1_J301001")
        sql.Append(",tb1.J301002 as tb1_J301002")
        sql.Append(",tb1.J301003 as tb1_J301003")
        sql.Append(",tb1.J301004 as tb1_J301004")
        sql.Append(",tb1.J301005 as tb1_J301005")
        sql.Append(",tb1.J301006 as tb1_J301006")
        sql.Append(",tb1.J301007 as tb1_J301007")
        sql.Append(",tb1.J301008 as tb1_J301008")
        sql.Append(",tb1.J301009 as tb1_J301009")
        sql.Append(",tb1.J301010 as tb1_J301010")
        sql.Append(",tb1.J301011 as tb1_J301011")
        sql.Append(",tb1.J301012 as tb1_J301012")
        sql.Append(",tb1.J301013 as tb1_J301013")
        sql.Append(",tb1.J301014 as tb1_J301014")
        sql.Append(",tb1.J301015 as tb1_J301015")
        sql.Append(",tb1.J301101 as tb1_J301101")
        sql.Append(",tb1.J301102 as tb1_J301102")
        sql.Append(",tb1.J301103 as tb1_J301103")
        sql.Append(",tb1.J301104 as tb1_J301104")
        sql.Append(",tb1.J301105 as tb1_J301105")
        sql.Append(",tb1.J301106 as tb1_J301106")
        sql.Append(",tb1.J301107 as tb1_J301107")
        sql.Append(",tb1.J301108 as tb1_J301108")
        sql.Append(",tb1.J301109 as tb1_J301109")
        sql.Append(",tb1.J301110 as tb1_J301110")
        sql.Append(",tb1.J301111 as tb1_J301111")
        sql.Append(",tb1.J301112 as tb1_J301112")
        sql.Append(",tb1.J301113 as tb1_J301113")
        sql.Append(",tb1.J301114 as tb1_J301114")
        sql.Append(",tb1.J301115 as tb1_J301115")
        sql.Append(",tb1.J301201 as tb1_J301201")
        sql.Append(",tb1.J301202 as tb1_J301202")
        sql.Append(",tb1.J301203 as tb1_J301203")
        sql.Append(",tb1.J301204 as tb1_J301204")
        sql.Append(",tb1.J301205 as tb1_J301205")
        sql.Append(",tb1.J301206 as tb1_J301206")
        sql.Append(",tb1.J301207 as tb1_J301207")
        sql.Append(",tb1.J301208 as tb1_J301208")
        sql.Append(",tb1.J301209 as tb1_J301209")
        sql.Append(",tb1.J301210 as tb1_J301210")
        sql.Append(",tb1.J301211 as tb1_J301211")
        sql.Append(",tb1.J301212 as tb1_J301212")
        sql.Append(",tb1.J301213 as tb1_J301213")
        sql.Append(",tb1.J301214 as tb1_J301214")
        sql.Append(",tb1.J301215 as tb1_J301215")
        sql.Append(",tb1.J301301 as tb1_J301301")
        sql.Append(",tb1.J301302 as tb1_J301302")
        sql.Append(",tb1.J301303 as tb1_J301303")
        sql.Append(",tb1.J301304 as tb1_J301304")
        sql.Append(",tb1.J301305 as tb1_J301305")
        sql.Append(",tb1.J301306 as tb1_J301306")
        sql.Append(",tb1.J301307 as tb1_J301307")
        sql.Append(",tb1.J301308 as tb1_J301308")
        sql.Append(",tb1.J301309 as tb1_J301309")
        sql.Append(",tb1.J301310 as tb1_J301310")
        sql.Append(",tb1.J301311 as tb1_J301311")
        sql.Append(",tb1.J301312 as tb1_J301312")
        sql.Append(",tb1.J301313 as tb1_J301313")
        sql.Append(",tb1.J301314 as tb1_J301314")
        sql.Append(",tb1.J301315 as tb1_J301315")
        sql.Append(",tb1.J301401 as tb1_J301401")
        sql.Append(",tb1.J301402 as tb1_J301402")
        sql.Append(",tb1.J301403 as tb1_J301403")
        sql.Append(",tb1.J301404 as tb1_J301404")
        sql.Append(",tb1.J301405 as tb1_J301405")
        sql.Append(",tb1.J301406 as tb1_J301406")
        sql.Append(",tb1.J301407 as tb1_J301407")
        sql.Append(",tb1.J301408 as tb1_J301408")
        sql.Append(",tb1.J301409 as tb1_J301409")
        sql.Append(",tb1.J301410 as tb1_J301410")
        sql.Append(",tb1.J301411 as tb1_J301411")
        sql.Append(",tb1.J301412 as tb1_J301412")
        sql.Append(",tb1.J301413 as tb1_J301413")
        sql.Append(",tb1.J301414 as tb1_J301414")
        sql.Append(",tb1.J301415 as tb1_J301415")
        sql.Append(",tb1.J301501 as tb1_J301501")
        sql.Append(",tb1.J301502 as tb1_J301502")
        sql.Append(",tb1.J301503 as tb1_J301503")
        sql.Append(",tb1.J301504 as tb1_J301504")
        sql.Append(",tb1.J301505 as tb1_J301505")
        sql.Append(",tb1.J301506 as tb1_J301506")
        sql.Append(",tb1.J301507 as tb1_J301507")
        sql.Append(",tb1.J301508 as tb1_J301508")
        sql.Append(",tb1.J301509 as tb1_J301509")
        sql.Append(",tb1.J301510 as tb1_J301510")
        sql.Append(",tb1.J301511 as tb1_J301511")
        sql.Append(",tb1.J301512 as tb1_J301512")
        sql.Append(",tb1.J301513 as tb1_J301513")
        sql.Append(",tb1.J301514 as tb1_J301514")
        sql.Append(",tb1.J301515 as tb1_J301515")
        sql.Append(",tb1.J301701 as tb1_J301701")
        sql.Append(",tb1.J301702 as tb1_J301702")
        sql.Append(",tb1.J301703 as tb1_J301703")
        sql.Append(",tb1.J301704 as tb1_J301704")
        sql.Append(",tb1.J301705 as tb1_J301705")
        sql.Append(",tb1.J301706 as tb1_J301706")
        sql.Append(",tb1.J301707 as tb1_J301707")
        sql.Append(",tb1.J301708 as tb1_J301708")
        sql.Append(",tb1.J301709 as tb1_J301709")
        sql.Append(",tb1.J301710 as tb1_J301710")
        sql.Append(",tb1.J301711 as tb1_J301711")
        sql.Append(",tb1.J301712 as tb1_J301712")
        sql.Append(",tb1.J301713 as tb1_J301713")
        sql.Append(",tb1.J301714 as tb1_J301714")
        sql.Append(",tb1.J301715 as tb1_J301715")
        sql.Append(",tb1.J301801 as tb1_J301801")
        sql.Append(",tb1.J301802 as tb1_J301802")
        sql.Append(",tb1.J301803 as tb1_J301803")
        sql.Append(",tb1.J301804 as tb1_J301804")
        sql.Append(",tb1.J301805 as tb1_J301805")
        sql.Append(",tb1.J301806 as tb1_J301806")
        sql.Append(",tb1.J301807 as tb1_J301807")
        sql.Append(",tb1.J301808 as tb1_J301808")
        sql.Append(",tb1.J301809 as tb1_J301809")
        sql.Append(",tb1.J301810 as tb1_J301810")
        sql.Append(",tb1.J301811 as tb1_J301811")
        sql.Append(",tb1.J301812 as tb1_J301812")
        sql.Append(",tb1.J301813 as tb1_J301813")
        sql.Append(",tb1.J301814 as tb1_J301814")
        sql.Append(",tb1.J301815 as tb1_J301815")
        sql.Append(",tb1.J301901 as tb1_J301901")
        sql.Append(",tb1.J301902 as tb1_J301902")
        sql.Append(",tb1.J301903 as tb1_J301903")
        sql.Append(",tb1.J301904 as tb1_J301904")
        sql.Append(",tb1.J301905 as tb1_J301905")
        sql.Append(",tb1.J301906 as tb1_J301906")
        sql.Append(",tb1.J301907 as tb1_J301907")
        sql.Append(",tb1.J301908 as tb1_J301908")
        sql.Append(",tb1.J301909 as tb1_J301909")
        sql.Append(",tb1.J301910 as tb1_J301910")
        sql.Append(",tb1.J301911 as tb1_J301911")
        sql.Append(",tb1.J301912 as tb1_J301912")
        sql.Append(",tb1.J301913 as tb1_J301913")
        sql.Append(",tb1.J301914 as tb1_J301914")
        sql.Append(",tb1.J301915 as tb1_J301915")
        ' tb2 supplies the division number and nine source fields. There is no J0016 here, so no
        ' J3016xx column is read or written anywhere in the method.
        sql.Append(",tb2.DIV as tb2_DIV")
        sql.Append(",tb2.J0010 as tb2_J0010")
        sql.Append(",tb2.J0011 as tb2_J0011")
        sql.Append(",tb2.J0012 as tb2_J0012")
        sql.Append(",tb2.J0013 as tb2_J0013")
        sql.Append(",tb2.J0014 as tb2_J0014")
        sql.Append(",tb2.J0015 as tb2_J0015")
        sql.Append(",tb2.J0017 as tb2_J0017")
        sql.Append(",tb2.J0018 as tb2_J0018")
        sql.Append(",tb2.J0019 as tb2_J0019")
        ' JISYFINP3 is both the row source and the update target. It is aliased tb1 so that the
        ' column list above resolves.
        sql.Append(" from JISYFINP3 as tb1")
        ' Because this is an inner join, a JISYFINP3 row with no JISY08F41 row for the same NENDO,
        ' TCD and HCD is never selected and so never updated. One JISYFINP3 row can join several
        ' tb2 rows, one per DIV, and each of them yields a separate update to that same row.
        sql.Append(" inner join JISY08F41 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD")
        ' Keeps the nine divisions that the If chains below map to slots 01 to 09 (DIV 19 to 01,
        ' DIV 27 to 09). With this filter, every fetched row matches exactly one branch in each
        ' chain.
        sql.Append(" where tb2.DIV between 19 and 27")
        ' NENDO is compared as a quoted string with embedded single quotes doubled, so a value
        ' such as ab'c is sent as 'ab''c'. TCD is appended bare through ToString, so it must
        ' render as a numeric literal.
        sql.Append(" and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString)
        ' Ascending DIV fixes the order in which the updates run. If two tb2 rows share the key
        ' and the DIV, the update executed last decides the values of those columns.
        sql.Append(" order by tb2.DIV;")

        Try
            ' Any error from this query or from the updates below reaches the Catch, which adds
            ' the method name to the message.
            tbl = db.ExecuteSql2(sql.ToString, -1)
            ' With no matching rows, nothing is updated and the method still returns True.
            If tbl.HasRows = True Then
                ' Each row produces and runs its own UPDATE before the next row is read. No
                ' statements are batched here.
                While tbl.Read
                    ' The statement is rebuilt from scratch for each row. It ends up with NENDO
                    ' plus one column from each of the nine groups below, ten assignments in all.
                    Dim sql_update As String = "UPDATE JISYFINP3 SET "
                    ' Sets NENDO to its own current value, so the SET list always starts with a
                    ' valid assignment and every column added later can simply begin with a comma.
                    sql_update += " NENDO =  " & "'" & Replace(tbl("tb1_NENDO").ToString, "'", "''") & "'"

                    ' This is the text group. tb2.J0010 is written quoted, with its quotes
                    ' doubled, into J3010xx at slot DIV minus 18, so DIV 19 writes J301001 and DIV
                    ' 27 writes J301009. A NULL J0010 becomes an empty quoted string, not NULL,
                    ' because this part lies before nullPos.
                    If tbl("tb2_DIV") = 19 Then
                        sql_update += ",J301001 =  " & "'" & Replace(tbl("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If tbl("tb2_DIV") = 20 Then
                        sql_update += ",J301002 =  " & "'" & Replace(tbl("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If tbl("tb2_DIV") = 21 Then
                        sql_update += ",J301003 =  " & "'" & Replace(tbl("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If tbl("tb2_DIV") = 22 Then
                        sql_update += ",J301004 =  " & "'" & Replace(tbl("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If tbl("tb2_DIV") = 23 Then
                        sql_update += ",J301005 =  " & "'" & Replace(tbl("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If tbl("tb2_DIV") = 24 Then
                        sql_update += ",J301006 =  " & "'" & Replace(tbl("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If tbl("tb2_DIV") = 25 Then
                        sql_update += ",J301007 =  " & "'" & Replace(tbl("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If tbl("tb2_DIV") = 26 Then
                        sql_update += ",J301008 =  " & "'" & Replace(tbl("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If tbl("tb2_DIV") = 27 Then
                        sql_update += ",J301009 =  " & "'" & Replace(tbl("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    ' Records where the unquoted numeric assignments begin. The NULL rewrite after
                    ' the last group works only on the text past this point, so the quoted J0010
                    ' value is never changed by it, whatever characters it holds.
                    Dim nullPos As Integer = sql_update.Length
                    ' From here on, each group appends its value unquoted through ToString, so
                    ' each value must render as a SQL literal. The same slot rule applies: J0011
                    ' goes to J3011xx, so DIV 19 writes J301101.
                    If tbl("tb2_DIV") = 19 Then
                        sql_update += ",J301101 =  " & tbl("tb2_J0011").ToString
                    End If
                    If tbl("tb2_DIV") = 20 Then
                        sql_update += ",J301102 =  " & tbl("tb2_J0011").ToString
                    End If
                    If tbl("tb2_DIV") = 21 Then
                        sql_update += ",J301103 =  " & tbl("tb2_J0011").ToString
                    End If
                    If tbl("tb2_DIV") = 22 Then
                        sql_update += ",J301104 =  " & tbl("tb2_J0011").ToString
                    End If
                    If tbl("tb2_DIV") = 23 Then
                        sql_update += ",J301105 =  " & tbl("tb2_J0011").ToString
                    End If
                    If tbl("tb2_DIV") = 24 Then
                        sql_update += ",J301106 =  " & tbl("tb2_J0011").ToString
                    End If
                    If tbl("tb2_DIV") = 25 Then
                        sql_update += ",J301107 =  " & tbl("tb2_J0011").ToString
                    End If
                    If tbl("tb2_DIV") = 26 Then
                        sql_update += ",J301108 =  " & tbl("tb2_J0011").ToString
                    End If
                    If tbl("tb2_DIV") = 27 Then
                        sql_update += ",J301109 =  " & tbl("tb2_J0011").ToString
                    End If

                    ' J0012 goes to J3012xx with the same mapping. For example, DIV 22 writes
                    ' J301204.
                    If tbl("tb2_DIV") = 19 Then
                        sql_update += ",J301201 =  " & tbl("tb2_J0012").ToString
                    End If
                    If tbl("tb2_DIV") = 20 Then
                        sql_update += ",J301202 =  " & tbl("tb2_J0012").ToString
                    End If
                    If tbl("tb2_DIV") = 21 Then
                        sql_update += ",J301203 =  " & tbl("tb2_J0012").ToString
                    End If
                    If tbl("tb2_DIV") = 22 Then
                        sql_update += ",J301204 =  " & tbl("tb2_J0012").ToString
                    End If
                    If tbl("tb2_DIV") = 23 Then
                        sql_update += ",J301205 =  " & tbl("tb2_J0012").ToString
                    End If
                    If tbl("tb2_DIV") = 24 Then
                        sql_update += ",J301206 =  " & tbl("tb2_J0012").ToString
                    End If
                    If tbl("tb2_DIV") = 25 Then
                        sql_update += ",J301207 =  " & tbl("tb2_J0012").ToString
                    End If
                    If tbl("tb2_DIV") = 26 Then
                        sql_update += ",J301208 =  " & tbl("tb2_J0012").ToString
                    End If
                    If tbl("tb2_DIV") = 27 Then
                        sql_update += ",J301209 =  " & tbl("tb2_J0012").ToString
                    End If

                    ' J0013 goes to J3013xx. For example, DIV 25 writes J301307.
                    If tbl("tb2_DIV") = 19 Then
                        sql_update += ",J301301 =  " & tbl("tb2_J0013").ToString
                    End If
                    If tbl("tb2_DIV") = 20 Then
                        sql_update += ",J301302 =  " & tbl("tb2_J0013").ToString
                    End If
                    If tbl("tb2_DIV") = 21 Then
                        sql_update += ",J301303 =  " & tbl("tb2_J0013").ToString
                    End If
                    If tbl("tb2_DIV") = 22 Then
                        sql_update += ",J301304 =  " & tbl("tb2_J0013").ToString
                    End If
                    If tbl("tb2_DIV") = 23 Then
                        sql_update += ",J301305 =  " & tbl("tb2_J0013").ToString
                    End If
                    If tbl("tb2_DIV") = 24 Then
                        sql_update += ",J301306 =  " & tbl("tb2_J0013").ToString
                    End If
                    If tbl("tb2_DIV") = 25 Then
                        sql_update += ",J301307 =  " & tbl("tb2_J0013").ToString
                    End If
                    If tbl("tb2_DIV") = 26 Then
                        sql_update += ",J301308 =  " & tbl("tb2_J0013").ToString
                    End If
                    If tbl("tb2_DIV") = 27 Then
                        sql_update += ",J301309 =  " & tbl("tb2_J0013").ToString
                    End If

                    ' J0014 goes to J3014xx. For example, DIV 20 writes J301402.
                    If tbl("tb2_DIV") = 19 Then
                        sql_update += ",J301401 =  " & tbl("tb2_J0014").ToString
                    End If
                    If tbl("tb2_DIV") = 20 Then
                        sql_update += ",J301402 =  " & tbl("tb2_J0014").ToString
                    End If
                    If tbl("tb2_DIV") = 21 Then
                        sql_update += ",J301403 =  " & tbl("tb2_J0014").ToString
                    End If
                    If tbl("tb2_DIV") = 22 Then
                        sql_update += ",J301404 =  " & tbl("tb2_J0014").ToString
                    End If
                    If tbl("tb2_DIV") = 23 Then
                        sql_update += ",J301405 =  " & tbl("tb2_J0014").ToString
                    End If
                    If tbl("tb2_DIV") = 24 Then
                        sql_update += ",J301406 =  " & tbl("tb2_J0014").ToString
                    End If
                    If tbl("tb2_DIV") = 25 Then
                        sql_update += ",J301407 =  " & tbl("tb2_J0014").ToString
                    End If
                    If tbl("tb2_DIV") = 26 Then
                        sql_update += ",J301408 =  " & tbl("tb2_J0014").ToString
                    End If
                    If tbl("tb2_DIV") = 27 Then
                        sql_update += ",J301409 =  " & tbl("tb2_J0014").ToString
                    End If

                    ' J0015 goes to J3015xx. This is the last group before the field numbering
                    ' skips 16.
                    If tbl("tb2_DIV") = 19 Then
                        sql_update += ",J301501 =  " & tbl("tb2_J0015").ToString
                    End If
                    If tbl("tb2_DIV") = 20 Then
                        sql_update += ",J301502 =  " & tbl("tb2_J0015").ToString
                    End If
                    If tbl("tb2_DIV") = 21 Then
                        sql_update += ",J301503 =  " & tbl("tb2_J0015").ToString
                    End If
                    If tbl("tb2_DIV") = 22 Then
                        sql_update += ",J301504 =  " & tbl("tb2_J0015").ToString
                    End If
                    If tbl("tb2_DIV") = 23 Then
                        sql_update += ",J301505 =  " & tbl("tb2_J0015").ToString
                    End If
                    If tbl("tb2_DIV") = 24 Then
                        sql_update += ",J301506 =  " & tbl("tb2_J0015").ToString
                    End If
                    If tbl("tb2_DIV") = 25 Then
                        sql_update += ",J301507 =  " & tbl("tb2_J0015").ToString
                    End If
                    If tbl("tb2_DIV") = 26 Then
                        sql_update += ",J301508 =  " & tbl("tb2_J0015").ToString
                    End If
                    If tbl("tb2_DIV") = 27 Then
                        sql_update += ",J301509 =  " & tbl("tb2_J0015").ToString
                    End If

                    ' The field number jumps from 15 to 17 here. J0017 goes to J3017xx, matching
                    ' the select list, which has no 16 group.
                    If tbl("tb2_DIV") = 19 Then
                        sql_update += ",J301701 =  " & tbl("tb2_J0017").ToString
                    End If
                    If tbl("tb2_DIV") = 20 Then
                        sql_update += ",J301702 =  " & tbl("tb2_J0017").ToString
                    End If
                    If tbl("tb2_DIV") = 21 Then
                        sql_update += ",J301703 =  " & tbl("tb2_J0017").ToString
                    End If
                    If tbl("tb2_DIV") = 22 Then
                        sql_update += ",J301704 =  " & tbl("tb2_J0017").ToString
                    End If
                    If tbl("tb2_DIV") = 23 Then
                        sql_update += ",J301705 =  " & tbl("tb2_J0017").ToString
                    End If
                    If tbl("tb2_DIV") = 24 Then
                        sql_update += ",J301706 =  " & tbl("tb2_J0017").ToString
                    End If
                    If tbl("tb2_DIV") = 25 Then
                        sql_update += ",J301707 =  " & tbl("tb2_J0017").ToString
                    End If
                    If tbl("tb2_DIV") = 26 Then
                        sql_update += ",J301708 =  " & tbl("tb2_J0017").ToString
                    End If
                    If tbl("tb2_DIV") = 27 Then
                        sql_update += ",J301709 =  " & tbl("tb2_J0017").ToString
                    End If

                    ' J0018 goes to J3018xx. For example, DIV 26 writes J301808.
                    If tbl("tb2_DIV") = 19 Then
                        sql_update += ",J301801 =  " & tbl("tb2_J0018").ToString
                    End If
                    If tbl("tb2_DIV") = 20 Then
                        sql_update += ",J301802 =  " & tbl("tb2_J0018").ToString
                    End If
                    If tbl("tb2_DIV") = 21 Then
                        sql_update += ",J301803 =  " & tbl("tb2_J0018").ToString
                    End If
                    If tbl("tb2_DIV") = 22 Then
                        sql_update += ",J301804 =  " & tbl("tb2_J0018").ToString
                    End If
                    If tbl("tb2_DIV") = 23 Then
                        sql_update += ",J301805 =  " & tbl("tb2_J0018").ToString
                    End If
                    If tbl("tb2_DIV") = 24 Then
                        sql_update += ",J301806 =  " & tbl("tb2_J0018").ToString
                    End If
                    If tbl("tb2_DIV") = 25 Then
                        sql_update += ",J301807 =  " & tbl("tb2_J0018").ToString
                    End If
                    If tbl("tb2_DIV") = 26 Then
                        sql_update += ",J301808 =  " & tbl("tb2_J0018").ToString
                    End If
                    If tbl("tb2_DIV") = 27 Then
                        sql_update += ",J301809 =  " & tbl("tb2_J0018").ToString
                    End If

                    ' In this last group, J0019 goes to J3019xx, and the string then ends in an
                    ' assignment with no trailing comma. The rewrite that follows appends one
                    ' comma so that the final assignment can also match "=  ,", replaces each
                    ' match, then trims the comma. For example, ",J301101 =  5,J301201 =  "
                    ' becomes ",J301101 =  5,J301201 =  NULL".
                    If tbl("tb2_DIV") = 19 Then
                        sql_update += ",J301901 =  " & tbl("tb2_J0019").ToString
                    End If
                    If tbl("tb2_DIV") = 20 Then
                        sql_update += ",J301902 =  " & tbl("tb2_J0019").ToString
                    End If
                    If tbl("tb2_DIV") = 21 Then
                        sql_update += ",J301903 =  " & tbl("tb2_J0019").ToString
                    End If
                    If tbl("tb2_DIV") = 22 Then
                        sql_update += ",J301904 =  " & tbl("tb2_J0019").ToString
                    End If
                    If tbl("tb2_DIV") = 23 Then
                        sql_update += ",J301905 =  " & tbl("tb2_J0019").ToString
                    End If
                    If tbl("tb2_DIV") = 24 Then
                        sql_update += ",J301906 =  " & tbl("tb2_J0019").ToString
                    End If
                    If tbl("tb2_DIV") = 25 Then
                        sql_update += ",J301907 =  " & tbl("tb2_J0019").ToString
                    End If
                    If tbl("tb2_DIV") = 26 Then
                        sql_update += ",J301908 =  " & tbl("tb2_J0019").ToString
                    End If
                    If tbl("tb2_DIV") = 27 Then
                        sql_update += ",J301909 =  " & tbl("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sql_update = sql_update.Substring(0, nullPos) & (sql_update.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' Targets the JISYFINP3 row that the reader row came from, using tb1's own key
                    ' values. NENDO is quoted with its quotes doubled, while TCD and HCD are
                    ' appended bare, so they must render as numeric literals. Because the key
                    ' includes HCD, the update never touches other HCD rows of the same NENDO and
                    ' TCD.
                    sql_update += " where NENDO = " & "'" & Replace(tbl("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & tbl("tb1_TCD") & " and HCD = " & tbl("tb1_HCD") & ";"

                    'SQL文実行
                    db.ExecuteSql(sql_update, -1)
                End While
            End If

            ' Reached only after every row's update has run without error, or when there were no
            ' rows at all.
            rtn = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception, so a caller can tell where the failure arose. This rethrow is why
            ' the method never returns False.
            Throw New Exception("J07041FS7 " & ex.Message, ex)
        Finally
            ' Disposes the reader on both success and failure. The reader is still Nothing only
            ' when the select failed before returning one.
            If tbl IsNot Nothing Then
                tbl.Dispose()
            End If
        End Try

        ' Always True at this point, since every failure path leaves through the rethrow above.
        Return rtn
    End Function
End Class

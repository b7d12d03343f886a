' Copies the Y090122 figures held in the shared two-dimensional work array JISYFDW2 into table
' JISY1011, one row per matching record. Each record is filtered by form code, record type "01", a
' year range and a check against the insurer master. The matching record supplies the first set of
' fifteen values, and three lookups through ワーク参照1 supply the sets for record types 02, 03 and 04.
' Each row is written with an UPDATE keyed on CHKKEY, falling back to an INSERT when the update
' reports no rows. JISYFDW2 must be filled before the call, and the first record with an empty
' year in row 0 ends the scan.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Web
Partial Public Class FPDCLASSjH30

#Region "Y090122"
    '平成30年度　被保険者数（適用区分，世帯区分，給付種類成別に計上）
    Function DJIY090122(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' False is returned only when the work array is missing. Every other path either reaches
        ' the True at the end or throws.
        DJIY090122 = False
        Try
            ' Without the work array there is nothing to post, so the call reports failure rather
            ' than throwing.
            If JISYFDW2 Is Nothing Then
                DJIY090122 = False
                Exit Function
            End If

            Dim sqlstr As String = ""
            ' The second dimension indexes records: JISYFDW2(row, idw) reads field row of record
            ' idw, so the loop walks records, not fields.
            For idw = 0 To JISYFDW2.GetLength(1) - 1
                ' The scan stops at the first record with no year in row 0, so records after such
                ' a gap are never read, even if they are filled.
                If JISYFDW2(0, idw) Is Nothing OrElse JISYFDW2(0, idw) = "" Then
                    Exit For
                End If
                ' Rows 8 through 87 are gathered, 80 values in all, but only indexes 0 to 14 (rows
                ' 8 to 22) are written below.
                Dim vデータ = {JISYFDW2(8, idw), JISYFDW2(9, idw), JISYFDW2(10, idw), JISYFDW2(11, idw), JISYFDW2(12, idw), JISYFDW2(13, idw),
                             JISYFDW2(14, idw), JISYFDW2(15, idw), JISYFDW2(16, idw), JISYFDW2(17, idw), JISYFDW2(18, idw), JISYFDW2(19, idw),
                             JISYFDW2(20, idw), JISYFDW2(21, idw), JISYFDW2(22, idw), JISYFDW2(23, idw), JISYFDW2(24, idw), JISYFDW2(25, idw),
                             JISYFDW2(26, idw), JISYFDW2(27, idw), JISYFDW2(28, idw), JISYFDW2(29, idw), JISYFDW2(30, idw), JISYFDW2(31, idw),
                             JISYFDW2(32, idw), JISYFDW2(33, idw), JISYFDW2(34, idw), JISYFDW2(35, idw), JISYFDW2(36, idw), JISYFDW2(37, idw),
                             JISYFDW2(38, idw), JISYFDW2(39, idw), JISYFDW2(40, idw), JISYFDW2(41, idw), JISYFDW2(42, idw), JISYFDW2(43, idw),
                             JISYFDW2(44, idw), JISYFDW2(45, idw), JISYFDW2(46, idw), JISYFDW2(47, idw), JISYFDW2(48, idw), JISYFDW2(49, idw),
                             JISYFDW2(50, idw), JISYFDW2(51, idw), JISYFDW2(52, idw), JISYFDW2(53, idw), JISYFDW2(54, idw), JISYFDW2(55, idw),
                             JISYFDW2(56, idw), JISYFDW2(57, idw), JISYFDW2(58, idw), JISYFDW2(59, idw), JISYFDW2(60, idw), JISYFDW2(61, idw),
                             JISYFDW2(62, idw), JISYFDW2(63, idw), JISYFDW2(64, idw), JISYFDW2(65, idw), JISYFDW2(66, idw), JISYFDW2(67, idw),
                             JISYFDW2(68, idw), JISYFDW2(69, idw), JISYFDW2(70, idw), JISYFDW2(71, idw), JISYFDW2(72, idw), JISYFDW2(73, idw),
                             JISYFDW2(74, idw), JISYFDW2(75, idw), JISYFDW2(76, idw), JISYFDW2(77, idw), JISYFDW2(78, idw), JISYFDW2(79, idw),
                             JISYFDW2(80, idw), JISYFDW2(81, idw), JISYFDW2(82, idw), JISYFDW2(83, idw), JISYFDW2(84, idw), JISYFDW2(85, idw), JISYFDW2(86, idw), JISYFDW2(87, idw)}

                ' Row 0 holds a two-digit year: "18" gives 18 + 2000 = 2018, formatted to
                ' "20180101". Val turns empty or non-numeric text into 0, which gives "20000101".
                Dim vﾈﾝﾄﾞ As String = (Val(JISYFDW2(0, idw)) + 2000).ToString("0000") & "0101"
                ' The parsed date is stored in a String through an implicit conversion under
                ' Option Strict Off, so its text follows the current culture's date format. Both
                ' the range test and the NENDO value in the SQL use that text.
                Dim vNENDO As String = DateTime.Parse(vﾈﾝﾄﾞ.Substring(0, 4) & "/" & vﾈﾝﾄﾞ.Substring(4, 2) & "/" & vﾈﾝﾄﾞ.Substring(6, 2))

                ' The range test compares strings, not dates, so g開始年度 and g終了年度 must be in the
                ' same text form as vNENDO for the ordering to hold. Only records with Y090122 in
                ' row 7 and record type "01" in row 3 start a posting; the 02 to 04 records are
                ' reached through them.
                If JISYFDW2(7, idw) = "Y090122" And JISYFDW2(3, idw) = "01" And vNENDO >= g開始年度 And vNENDO <= g終了年度 Then
                    Dim vCHKKEY As String
                    Dim vTCD As String
                    Dim vSEL As String
                    ' The stored TCD and the key take the prefecture from the parameter, while the
                    ' lookups below filter on the record's own row 1.
                    vTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' vSEL is a String holding "3". It becomes DIV and, padded to "03", the last
                    ' two digits of CHKKEY.
                    vSEL = 3 ''被保険者数
                    ' For year 2018, prefecture "13" and insurer "001" it is "2018" & "000000" &
                    ' "13" & "001" & "03" = "20180000001300103". The insurer code goes into the key
                    ' as three digits, so "5" and "005" give the same key.
                    vCHKKEY = DateTime.Parse(vNENDO).ToString("yyyy") & "000000" & vTCD & Val(JISYFDW2(2, idw)).ToString("000") & Integer.Parse(vSEL).ToString("00")

                    '保険者コードリスト
                    If ワーク有(JISYFDW2(2, idw), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") Then
                        ' ワーク参照1 gets the filter for record type 02 with the same year, prefecture
                        ' and insurer as the current record, plus idw + 1, the index just past it.
                        ' Its result is read at indexes 0 to 14 below.
                        Dim vHON = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y090122 AND REC=02 AND NENDO=" & JISYFDW2(0, idw) & " AND TCD=" & JISYFDW2(1, idw) & " AND HCD=" & JISYFDW2(2, idw), idw + 1)
                        ' This is the same lookup for record type 03.
                        Dim vKOU = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y090122 AND REC=03 AND NENDO=" & JISYFDW2(0, idw) & " AND TCD=" & JISYFDW2(1, idw) & " AND HCD=" & JISYFDW2(2, idw), idw + 1)
                        ' This is the same lookup for record type 04. vHON, vKOU and vKOK fill the
                        ' columns ending in 2, 3 and 4 respectively.
                        Dim vKOK = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y090122 AND REC=04 AND NENDO=" & JISYFDW2(0, idw) & " AND TCD=" & JISYFDW2(1, idw) & " AND HCD=" & JISYFDW2(2, idw), idw + 1)

                        '計上
                        sqlstr = ""
                        ' The UPDATE rewrites every column of the row whose CHKKEY matches.
                        ' Rerunning for the same year, prefecture and insurer therefore overwrites
                        ' that row instead of adding a second one.
                        sqlstr = sqlstr & "UPDATE JISY1011"
                        sqlstr = sqlstr & "   SET "
                        ' NENDO is written as quoted text from vNENDO, and TUKI is set to null for
                        ' every row this method writes.
                        sqlstr = sqlstr & "NENDO = '" & vNENDO & "'"
                        sqlstr = sqlstr & ",TUKI = null"
                        ' TCD goes in as a number, so "13" and "013" store the same value, while
                        ' the key keeps the prefecture text exactly as passed.
                        sqlstr = sqlstr & ",TCD = " & Val(vTCD)
                        ' HCD is formatted to three digits but written unquoted; for example, "5"
                        ' becomes 005 in the SQL text.
                        sqlstr = sqlstr & ",HCD = " & Val(JISYFDW2(2, idw)).ToString("000")
                        sqlstr = sqlstr & ",DIV = " & vSEL
                        ' Single quotes are doubled before the key is embedded in the quoted
                        ' literal.
                        sqlstr = sqlstr & ",CHKKEY = '" & vCHKKEY.Replace("'", "''") & "'"

                        ' Column names follow J0, then group 2, 3 or 5, then position 1 to 5, then
                        ' set 1 to 4. Set 1 takes the values of the current record.
                        sqlstr = sqlstr & ",J0211 = " & Val(vデータ(0))
                        sqlstr = sqlstr & ",J0221 = " & Val(vデータ(1))
                        sqlstr = sqlstr & ",J0231 = " & Val(vデータ(2))
                        ' The fourth value of each group is divided by 100000000 before storing,
                        ' so "250000000" becomes 2.5. The other values are stored as Val returns
                        ' them.
                        sqlstr = sqlstr & ",J0241 = " & Val(vデータ(3)) / 100000000
                        sqlstr = sqlstr & ",J0251 = " & Val(vデータ(4))
                        sqlstr = sqlstr & ",J0311 = " & Val(vデータ(5))
                        sqlstr = sqlstr & ",J0321 = " & Val(vデータ(6))
                        sqlstr = sqlstr & ",J0331 = " & Val(vデータ(7))
                        sqlstr = sqlstr & ",J0341 = " & Val(vデータ(8)) / 100000000
                        sqlstr = sqlstr & ",J0351 = " & Val(vデータ(9))
                        sqlstr = sqlstr & ",J0511 = " & Val(vデータ(10))
                        sqlstr = sqlstr & ",J0521 = " & Val(vデータ(11))
                        sqlstr = sqlstr & ",J0531 = " & Val(vデータ(12))
                        sqlstr = sqlstr & ",J0541 = " & Val(vデータ(13)) / 100000000
                        sqlstr = sqlstr & ",J0551 = " & Val(vデータ(14))

                        ' Values from record type 02 fill the columns ending in 2, with the same
                        ' scaling of each group's fourth value.
                        sqlstr = sqlstr & ",J0212 = " & Val(vHON(0))
                        sqlstr = sqlstr & ",J0222 = " & Val(vHON(1))
                        sqlstr = sqlstr & ",J0232 = " & Val(vHON(2))
                        sqlstr = sqlstr & ",J0242 = " & Val(vHON(3)) / 100000000
                        sqlstr = sqlstr & ",J0252 = " & Val(vHON(4))
                        sqlstr = sqlstr & ",J0312 = " & Val(vHON(5))
                        sqlstr = sqlstr & ",J0322 = " & Val(vHON(6))
                        sqlstr = sqlstr & ",J0332 = " & Val(vHON(7))
                        sqlstr = sqlstr & ",J0342 = " & Val(vHON(8)) / 100000000
                        sqlstr = sqlstr & ",J0352 = " & Val(vHON(9))
                        sqlstr = sqlstr & ",J0512 = " & Val(vHON(10))
                        sqlstr = sqlstr & ",J0522 = " & Val(vHON(11))
                        sqlstr = sqlstr & ",J0532 = " & Val(vHON(12))
                        sqlstr = sqlstr & ",J0542 = " & Val(vHON(13)) / 100000000
                        sqlstr = sqlstr & ",J0552 = " & Val(vHON(14))

                        ' Values from record type 03 fill the columns ending in 3, scaled the same
                        ' way.
                        sqlstr = sqlstr & ",J0213 = " & Val(vKOU(0))
                        sqlstr = sqlstr & ",J0223 = " & Val(vKOU(1))
                        sqlstr = sqlstr & ",J0233 = " & Val(vKOU(2))
                        sqlstr = sqlstr & ",J0243 = " & Val(vKOU(3)) / 100000000
                        sqlstr = sqlstr & ",J0253 = " & Val(vKOU(4))
                        sqlstr = sqlstr & ",J0313 = " & Val(vKOU(5))
                        sqlstr = sqlstr & ",J0323 = " & Val(vKOU(6))
                        sqlstr = sqlstr & ",J0333 = " & Val(vKOU(7))
                        sqlstr = sqlstr & ",J0343 = " & Val(vKOU(8)) / 100000000
                        sqlstr = sqlstr & ",J0353 = " & Val(vKOU(9))
                        sqlstr = sqlstr & ",J0513 = " & Val(vKOU(10))
                        sqlstr = sqlstr & ",J0523 = " & Val(vKOU(11))
                        sqlstr = sqlstr & ",J0533 = " & Val(vKOU(12))
                        sqlstr = sqlstr & ",J0543 = " & Val(vKOU(13)) / 100000000
                        sqlstr = sqlstr & ",J0553 = " & Val(vKOU(14))

                        ' Values from record type 04 fill the columns ending in 4, scaled the same
                        ' way.
                        sqlstr = sqlstr & ",J0214 = " & Val(vKOK(0))
                        sqlstr = sqlstr & ",J0224 = " & Val(vKOK(1))
                        sqlstr = sqlstr & ",J0234 = " & Val(vKOK(2))
                        sqlstr = sqlstr & ",J0244 = " & Val(vKOK(3)) / 100000000
                        sqlstr = sqlstr & ",J0254 = " & Val(vKOK(4))
                        sqlstr = sqlstr & ",J0314 = " & Val(vKOK(5))
                        sqlstr = sqlstr & ",J0324 = " & Val(vKOK(6))
                        sqlstr = sqlstr & ",J0334 = " & Val(vKOK(7))
                        sqlstr = sqlstr & ",J0344 = " & Val(vKOK(8)) / 100000000
                        sqlstr = sqlstr & ",J0354 = " & Val(vKOK(9))
                        sqlstr = sqlstr & ",J0514 = " & Val(vKOK(10))
                        sqlstr = sqlstr & ",J0524 = " & Val(vKOK(11))
                        sqlstr = sqlstr & ",J0534 = " & Val(vKOK(12))
                        sqlstr = sqlstr & ",J0544 = " & Val(vKOK(13)) / 100000000
                        sqlstr = sqlstr & ",J0554 = " & Val(vKOK(14))

                        ' Every write resets SEL to 0.
                        sqlstr = sqlstr & ",SEL = 0"
                        ' CDATE gets today's date, as quoted text in the current culture's format.
                        sqlstr = sqlstr & ",CDATE = '" & DateTime.Today & "'"

                        sqlstr = sqlstr & " WHERE "
                        ' The match is on CHKKEY alone, so the key has to be unique per year,
                        ' prefecture, insurer and DIV for the update to touch just one row.
                        sqlstr = sqlstr & "CHKKEY = '" & vCHKKEY.Replace("'", "''") & "'"

                        ' A result of zero or less from ExecuteSql5 is taken to mean no row had
                        ' the key, and only then is the row inserted. When the update matches a
                        ' row, nothing more is written.
                        If dbj.ExecuteSql5(sqlstr) <= 0 Then
                            '挿入
                            sqlstr = ""
                            ' The INSERT column list and the values list below must stay in the
                            ' same order. A new column has to be added to the UPDATE, here and in
                            ' the values.
                            sqlstr = sqlstr & "Insert Into JISY1011"
                            sqlstr = sqlstr & "  ("
                            sqlstr = sqlstr & "NENDO"
                            sqlstr = sqlstr & ",TUKI"
                            sqlstr = sqlstr & ",TCD"
                            sqlstr = sqlstr & ",HCD"
                            sqlstr = sqlstr & ",DIV"
                            sqlstr = sqlstr & ",CHKKEY"
                            sqlstr = sqlstr & ",J0211"
                            sqlstr = sqlstr & ",J0221"
                            sqlstr = sqlstr & ",J0231"
                            sqlstr = sqlstr & ",J0241"
                            sqlstr = sqlstr & ",J0251"
                            sqlstr = sqlstr & ",J0311"
                            sqlstr = sqlstr & ",J0321"
                            sqlstr = sqlstr & ",J0331"
                            sqlstr = sqlstr & ",J0341"
                            sqlstr = sqlstr & ",J0351"
                            sqlstr = sqlstr & ",J0511"
                            sqlstr = sqlstr & ",J0521"
                            sqlstr = sqlstr & ",J0531"
                            sqlstr = sqlstr & ",J0541"
                            sqlstr = sqlstr & ",J0551"
                            sqlstr = sqlstr & ",J0212"
                            sqlstr = sqlstr & ",J0222"
                            sqlstr = sqlstr & ",J0232"
                            sqlstr = sqlstr & ",J0242"
                            sqlstr = sqlstr & ",J0252"
                            sqlstr = sqlstr & ",J0312"
                            sqlstr = sqlstr & ",J0322"
                            sqlstr = sqlstr & ",J0332"
                            sqlstr = sqlstr & ",J0342"
                            sqlstr = sqlstr & ",J0352"
                            sqlstr = sqlstr & ",J0512"
                            sqlstr = sqlstr & ",J0522"
                            sqlstr = sqlstr & ",J0532"
                            sqlstr = sqlstr & ",J0542"
                            sqlstr = sqlstr & ",J0552"
                            sqlstr = sqlstr & ",J0213"
                            sqlstr = sqlstr & ",J0223"
                            sqlstr = sqlstr & ",J0233"
                            sqlstr = sqlstr & ",J0243"
                            sqlstr = sqlstr & ",J0253"
                            sqlstr = sqlstr & ",J0313"
                            sqlstr = sqlstr & ",J0323"
                            sqlstr = sqlstr & ",J0333"
                            sqlstr = sqlstr & ",J0343"
                            sqlstr = sqlstr & ",J0353"
                            sqlstr = sqlstr & ",J0513"
                            sqlstr = sqlstr & ",J0523"
                            sqlstr = sqlstr & ",J0533"
                            sqlstr = sqlstr & ",J0543"
                            sqlstr = sqlstr & ",J0553"
                            sqlstr = sqlstr & ",J0214"
                            sqlstr = sqlstr & ",J0224"
                            sqlstr = sqlstr & ",J0234"
                            sqlstr = sqlstr & ",J0244"
                            sqlstr = sqlstr & ",J0254"
                            sqlstr = sqlstr & ",J0314"
                            sqlstr = sqlstr & ",J0324"
                            sqlstr = sqlstr & ",J0334"
                            sqlstr = sqlstr & ",J0344"
                            sqlstr = sqlstr & ",J0354"
                            sqlstr = sqlstr & ",J0514"
                            sqlstr = sqlstr & ",J0524"
                            sqlstr = sqlstr & ",J0534"
                            sqlstr = sqlstr & ",J0544"
                            sqlstr = sqlstr & ",J0554"
                            sqlstr = sqlstr & ",SEL"
                            sqlstr = sqlstr & ",CDATE"
                            sqlstr = sqlstr & ") Values  ("
                            ' The values mirror the UPDATE assignments one for one, with the same
                            ' conversions and the same division of each group's fourth value.
                            sqlstr = sqlstr & " '" & vNENDO & "'"
                            sqlstr = sqlstr & ", null"
                            sqlstr = sqlstr & "," & Val(vTCD)
                            sqlstr = sqlstr & "," & Val(JISYFDW2(2, idw)).ToString("000")
                            sqlstr = sqlstr & "," & vSEL
                            sqlstr = sqlstr & ",'" & vCHKKEY.Replace("'", "''") & "'"

                            sqlstr = sqlstr & "," & Val(vデータ(0))
                            sqlstr = sqlstr & "," & Val(vデータ(1))
                            sqlstr = sqlstr & "," & Val(vデータ(2))
                            sqlstr = sqlstr & "," & Val(vデータ(3)) / 100000000
                            sqlstr = sqlstr & "," & Val(vデータ(4))
                            sqlstr = sqlstr & "," & Val(vデータ(5))
                            sqlstr = sqlstr & "," & Val(vデータ(6))
                            sqlstr = sqlstr & "," & Val(vデータ(7))
                            sqlstr = sqlstr & "," & Val(vデータ(8)) / 100000000
                            sqlstr = sqlstr & "," & Val(vデータ(9))
                            sqlstr = sqlstr & "," & Val(vデータ(10))
                            sqlstr = sqlstr & "," & Val(vデータ(11))
                            sqlstr = sqlstr & "," & Val(vデータ(12))
                            sqlstr = sqlstr & "," & Val(vデータ(13)) / 100000000
                            sqlstr = sqlstr & "," & Val(vデータ(14))

                            sqlstr = sqlstr & "," & Val(vHON(0))
                            sqlstr = sqlstr & "," & Val(vHON(1))
                            sqlstr = sqlstr & "," & Val(vHON(2))
                            sqlstr = sqlstr & "," & Val(vHON(3)) / 100000000
                            sqlstr = sqlstr & "," & Val(vHON(4))
                            sqlstr = sqlstr & "," & Val(vHON(5))
                            sqlstr = sqlstr & "," & Val(vHON(6))
                            sqlstr = sqlstr & "," & Val(vHON(7))
                            sqlstr = sqlstr & "," & Val(vHON(8)) / 100000000
                            sqlstr = sqlstr & "," & Val(vHON(9))
                            sqlstr = sqlstr & "," & Val(vHON(10))
                            sqlstr = sqlstr & "," & Val(vHON(11))
                            sqlstr = sqlstr & "," & Val(vHON(12))
                            sqlstr = sqlstr & "," & Val(vHON(13)) / 100000000
                            sqlstr = sqlstr & "," & Val(vHON(14))

                            sqlstr = sqlstr & "," & Val(vKOU(0))
                            sqlstr = sqlstr & "," & Val(vKOU(1))
                            sqlstr = sqlstr & "," & Val(vKOU(2))
                            sqlstr = sqlstr & "," & Val(vKOU(3)) / 100000000
                            sqlstr = sqlstr & "," & Val(vKOU(4))
                            sqlstr = sqlstr & "," & Val(vKOU(5))
                            sqlstr = sqlstr & "," & Val(vKOU(6))
                            sqlstr = sqlstr & "," & Val(vKOU(7))
                            sqlstr = sqlstr & "," & Val(vKOU(8)) / 100000000
                            sqlstr = sqlstr & "," & Val(vKOU(9))
                            sqlstr = sqlstr & "," & Val(vKOU(10))
                            sqlstr = sqlstr & "," & Val(vKOU(11))
                            sqlstr = sqlstr & "," & Val(vKOU(12))
                            sqlstr = sqlstr & "," & Val(vKOU(13)) / 100000000
                            sqlstr = sqlstr & "," & Val(vKOU(14))

                            sqlstr = sqlstr & "," & Val(vKOK(0))
                            sqlstr = sqlstr & "," & Val(vKOK(1))
                            sqlstr = sqlstr & "," & Val(vKOK(2))
                            sqlstr = sqlstr & "," & Val(vKOK(3)) / 100000000
                            sqlstr = sqlstr & "," & Val(vKOK(4))
                            sqlstr = sqlstr & "," & Val(vKOK(5))
                            sqlstr = sqlstr & "," & Val(vKOK(6))
                            sqlstr = sqlstr & "," & Val(vKOK(7))
                            sqlstr = sqlstr & "," & Val(vKOK(8)) / 100000000
                            sqlstr = sqlstr & "," & Val(vKOK(9))
                            sqlstr = sqlstr & "," & Val(vKOK(10))
                            sqlstr = sqlstr & "," & Val(vKOK(11))
                            sqlstr = sqlstr & "," & Val(vKOK(12))
                            sqlstr = sqlstr & "," & Val(vKOK(13)) / 100000000
                            sqlstr = sqlstr & "," & Val(vKOK(14))

                            ' SEL is set to 0 and CDATE to today's date, matching the UPDATE.
                            sqlstr = sqlstr & "," & "0"
                            sqlstr = sqlstr & ", '" & DateTime.Today & "'"
                            sqlstr = sqlstr & ")"
                            ' The return value of the INSERT is ignored here.
                            dbj.ExecuteSql5(sqlstr)

                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any error, such as a date parse or a failed statement, is rethrown with the function
            ' name prefixed and the original kept as the inner exception. Statements already run
            ' for earlier records are not rolled back by this method.
            Throw New Exception("DJIY090122 " & ex.Message, ex)
        End Try

        ' True is also returned when no record passed the filters and nothing was written.
        DJIY090122 = True
    End Function
#End Region

End Class

' Inserts or updates rows of table JISY08F122 from the two-dimensional work array JISYFDW2,
' writing one row for each matching column of that array. A column is used when its row 7 is
' "Y07011F", its row 3 is "01", its year is within the requested range and its insurer code passes
' the ワーク有 check. For each such column, the companion records 03, 06, 09 and 12 with the same
' year, prefecture and insurer are fetched through ワーク参照1, and their fields are copied into the J
' columns. An UPDATE keyed on CHKKEY runs first, and the same values are inserted only when that
' update reports no affected rows.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' JISY08F122へ以下更新する
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <returns></returns>
    ''' <remarks>事業状況の栞データを更新</remarks>
    Public Function DJIY07011F15(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        DJIY07011F15 = False

        Try

            ' False is returned only when JISYFDW2 has not been created; every other path either
            ' returns True or throws.
            If JISYFDW2 Is Nothing Then
                DJIY07011F15 = False
                Exit Function
            End If


            Dim strSql As String = ""

            ' Each column of JISYFDW2 is one record and its rows are fields: 0 is the year, 1 the
            ' prefecture, 2 the insurer code, 3 the record kind, 7 the form id and 78 the value
            ' scaled into J0151.
            For cnt As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first column with an empty year ends the scan, so any columns after a gap
                ' are never read.
                If (JISYFDW2(0, cnt) Is Nothing OrElse JISYFDW2(0, cnt) = "") Then
                    Exit For
                End If

                ' Row 0 holds the year as an offset from 2000, so "18" becomes "20180101"; a
                ' non-numeric value makes Val return 0, which gives 2000.
                Dim YYY As String = (Val(JISYFDW2(0, cnt)) + 2000).ToString("0000") & "0101"
                ' CStr formats the date in the current culture, and the range test below compares
                ' that text with g開始年度 and g終了年度 as strings, so the bounds only work as intended
                ' when they are written in the same format.
                Dim 対象年度 As String = CStr(Date.Parse(YYY.Substring(0, 4) & "/" & YYY.Substring(4, 2) & "/" & YYY.Substring(6, 2)))

                If JISYFDW2(7, cnt) = "Y07011F" And JISYFDW2(3, cnt) = "01" And 対象年度 >= g開始年度 And 対象年度 <= g終了年度 Then

                    Dim STCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim STKO As String = "00"
                    ' Example: year 2018, prefecture "13", column 2 "001" gives "20180000001300100".
                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    Dim ROWRECCHKKEY As String = Date.Parse(対象年度).ToString("yyyy") & "000000" & STCD & Val(JISYFDW2(2, cnt)).ToString("000") & Integer.Parse(STKO).ToString("00")
                    ' Doubling single quotes keeps the key valid inside the quoted SQL literals
                    ' where it is used below.
                    Dim chkKeyLiteral As String = ROWRECCHKKEY.Replace("'", "''")
                    ' Val drops leading zeros, so prefecture "01" is written to TCD as 1, while
                    ' the check key keeps the text exactly as it was passed.
                    Dim tcdValue As String = Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()

                    ' When ワーク有 does not return True for this column's insurer code against 保険者マスタ
                    ' with SEL=1, the column is skipped without writing anything.
                    If ワーク有(JISYFDW2(2, cnt), "保険者マスタ", "HCD", "SEL=1") Then
                        ' The four lookups filter on the same year, prefecture (row 1) and insurer
                        ' code and differ only in REC. The arrays are indexed directly below, so
                        ' w1 and w2 need at least 34 entries and w3 and w4 at least 16.
                        Dim w1 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=03 AND NENDO=" & JISYFDW2(0, cnt) & " AND TCD=" & JISYFDW2(1, cnt) & " AND HCD=" & JISYFDW2(2, cnt), cnt + 1)
                        Dim w2 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=06 AND NENDO=" & JISYFDW2(0, cnt) & " AND TCD=" & JISYFDW2(1, cnt) & " AND HCD=" & JISYFDW2(2, cnt), cnt + 1)
                        Dim w3 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=09 AND NENDO=" & JISYFDW2(0, cnt) & " AND TCD=" & JISYFDW2(1, cnt) & " AND HCD=" & JISYFDW2(2, cnt), cnt + 1)
                        Dim w4 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=12 AND NENDO=" & JISYFDW2(0, cnt) & " AND TCD=" & JISYFDW2(1, cnt) & " AND HCD=" & JISYFDW2(2, cnt), cnt + 1)

                        strSql = ""
                        strSql &= "UPDATE JISY08F122"
                        strSql &= "   SET "
                        strSql &= "NENDO = '" & 対象年度 & "'"

                        strSql &= ",TUKI = null"
                        ' TCD and HCD are written as unquoted numbers, so the HCD text "005"
                        ' reaches the database as the numeric literal 005.
                        strSql &= ",TCD = " & tcdValue
                        strSql &= ",HCD = " & Val(JISYFDW2(2, cnt)).ToString("000")
                        strSql &= ",DIV = 00"

                        strSql &= ",CHKKEY = '" & chkKeyLiteral & "'"
                        ' Row 78 is divided by 100,000,000, so 250000000 is stored as 2.5.
                        strSql &= ",J0151 = " & Val(JISYFDW2(78, cnt)) / 100000000


                        ' J1311 takes index 25 while J1501 to J1509 take indices 26 to 33, with no
                        ' J1507. The INSERT below repeats this exact order, so a new column has to
                        ' be added at the same position in the UPDATE, the INSERT column list and
                        ' the INSERT value list.
                        strSql &= ",J1501 = " & Val(w1(26))
                        strSql &= ",J1502 = " & Val(w1(27))
                        strSql &= ",J1503 = " & Val(w1(28))
                        strSql &= ",J1311 = " & Val(w1(25))
                        strSql &= ",J1504 = " & Val(w1(29))
                        strSql &= ",J1505 = " & Val(w1(30))
                        strSql &= ",J1506 = " & Val(w1(31))
                        strSql &= ",J1508 = " & Val(w1(32))
                        strSql &= ",J1509 = " & Val(w1(33))

                        strSql &= ",J2501 = " & Val(w2(26))
                        strSql &= ",J2502 = " & Val(w2(27))
                        strSql &= ",J2503 = " & Val(w2(28))
                        strSql &= ",J2311 = " & Val(w2(25))
                        strSql &= ",J2504 = " & Val(w2(29))
                        strSql &= ",J2505 = " & Val(w2(30))
                        strSql &= ",J2506 = " & Val(w2(31))
                        strSql &= ",J2508 = " & Val(w2(32))
                        strSql &= ",J2509 = " & Val(w2(33))

                        ' Records 09 and 12 supply indices 9 to 15 and have no 06 or 07 columns.
                        strSql &= ",J3501 = " & Val(w3(9))
                        strSql &= ",J3502 = " & Val(w3(10))
                        strSql &= ",J3503 = " & Val(w3(11))
                        strSql &= ",J3504 = " & Val(w3(12))
                        strSql &= ",J3505 = " & Val(w3(13))
                        strSql &= ",J3508 = " & Val(w3(14))
                        strSql &= ",J3509 = " & Val(w3(15))

                        strSql &= ",J4501 = " & Val(w4(9))
                        strSql &= ",J4502 = " & Val(w4(10))
                        strSql &= ",J4503 = " & Val(w4(11))
                        strSql &= ",J4504 = " & Val(w4(12))
                        strSql &= ",J4505 = " & Val(w4(13))
                        strSql &= ",J4508 = " & Val(w4(14))
                        strSql &= ",J4509 = " & Val(w4(15))

                        ' Every write resets SEL to 0 and stamps CDATE with today's date as quoted
                        ' text.
                        strSql &= ",SEL = 0"
                        strSql &= ",CDATE = '" & Date.Today & "'"
                        strSql &= " WHERE "
                        strSql &= "CHKKEY = '" & chkKeyLiteral & "'"

                        ' A converted result of zero or less means no row carries this check key,
                        ' so the row is inserted instead. Running the method again for the same
                        ' column therefore updates that row rather than adding a duplicate.
                        If CInt(dbj.ExecuteSql5(strSql)) <= 0 Then
                            strSql = ""
                            strSql &= "Insert Into JISY08F122"
                            strSql &= "  ("
                            strSql &= "NENDO"
                            strSql &= ",TUKI"
                            strSql &= ",TCD"
                            strSql &= ",HCD"
                            strSql &= ",DIV"
                            strSql &= ",CHKKEY"
                            strSql &= ",J0151"

                            strSql &= ",J1501"
                            strSql &= ",J1502"
                            strSql &= ",J1503"
                            strSql &= ",J1311"
                            strSql &= ",J1504"
                            strSql &= ",J1505"
                            strSql &= ",J1506"
                            strSql &= ",J1508"
                            strSql &= ",J1509"

                            strSql &= ",J2501"
                            strSql &= ",J2502"
                            strSql &= ",J2503"
                            strSql &= ",J2311"
                            strSql &= ",J2504"
                            strSql &= ",J2505"
                            strSql &= ",J2506"
                            strSql &= ",J2508"
                            strSql &= ",J2509"

                            strSql &= ",J3501"
                            strSql &= ",J3502"
                            strSql &= ",J3503"
                            strSql &= ",J3504"
                            strSql &= ",J3505"
                            strSql &= ",J3508"
                            strSql &= ",J3509"

                            strSql &= ",J4501"
                            strSql &= ",J4502"
                            strSql &= ",J4503"
                            strSql &= ",J4504"
                            strSql &= ",J4505"
                            strSql &= ",J4508"
                            strSql &= ",J4509"

                            strSql &= ",SEL"
                            strSql &= ",CDATE"
                            strSql &= ") Values  ("


                            ' These values must stay in the same order as the column list above
                            ' it.
                            strSql &= " '" & 対象年度 & "'"
                            strSql &= ", null"

                            strSql &= "," & tcdValue
                            strSql &= "," & Val(JISYFDW2(2, cnt)).ToString("000")
                            strSql &= "," & "00"
                            strSql &= ",'" & chkKeyLiteral & "'"

                            ' This is the same scaling as in the UPDATE, so both paths store
                            ' identical values.
                            strSql &= "," & Val(JISYFDW2(78, cnt)) / 100000000


                            strSql &= "," & Val(w1(26))
                            strSql &= "," & Val(w1(27))
                            strSql &= "," & Val(w1(28))
                            strSql &= "," & Val(w1(25))
                            strSql &= "," & Val(w1(29))
                            strSql &= "," & Val(w1(30))
                            strSql &= "," & Val(w1(31))
                            strSql &= "," & Val(w1(32))
                            strSql &= "," & Val(w1(33))

                            strSql &= "," & Val(w2(26))
                            strSql &= "," & Val(w2(27))
                            strSql &= "," & Val(w2(28))
                            strSql &= "," & Val(w2(25))
                            strSql &= "," & Val(w2(29))
                            strSql &= "," & Val(w2(30))
                            strSql &= "," & Val(w2(31))
                            strSql &= "," & Val(w2(32))
                            strSql &= "," & Val(w2(33))

                            strSql &= "," & Val(w3(9))
                            strSql &= "," & Val(w3(10))
                            strSql &= "," & Val(w3(11))
                            strSql &= "," & Val(w3(12))
                            strSql &= "," & Val(w3(13))
                            strSql &= "," & Val(w3(14))
                            strSql &= "," & Val(w3(15))

                            strSql &= "," & Val(w4(9))
                            strSql &= "," & Val(w4(10))
                            strSql &= "," & Val(w4(11))
                            strSql &= "," & Val(w4(12))
                            strSql &= "," & Val(w4(13))
                            strSql &= "," & Val(w4(14))
                            strSql &= "," & Val(w4(15))

                            strSql &= "," & "0"
                            strSql &= ", '" & Date.Today & "'"
                            strSql &= ")"
                            Dim ret As Integer = CInt(dbj.ExecuteSql5(strSql))
                        End If

                    End If


                End If
            Next

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. One failure, such as a short lookup array or an unparsable year,
            ' stops the loop, but rows already written are not rolled back here.
            Throw New Exception("DJIY07011F15 " & ex.Message, ex)
        End Try

        ' True is also returned when no column matched and nothing was written.
        Return True

    End Function

End Class

' Loads year-range data for one prefecture from the JISYFDW2 work array into table JISY08F122Z,
' one row per qualifying column. DJIY07011FZ15 walks the array's columns and keeps those of form
' Y07011FZ with record 01 whose year falls between the given bounds and whose HCD passes the ワーク有
' check. For each of these it pulls the matching record 03, 06, 09 and 12 arrays through ワーク参照1.
' Each row is written by an UPDATE keyed on CHKKEY, falling back to an INSERT when the UPDATE
' touches nothing. JISYFDW2 must be filled before the call; the function returns False when it is
' Nothing and True once the loop finishes.
Partial Public Class FPDCLASSjH30

    Public Function DJIY07011FZ15(g開始年度 As String, g終了年度 As String,
                               gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False on the early exit below; only reaching the end of the Try sets
        ' True, and any failure surfaces as an exception rather than a False result.
        DJIY07011FZ15 = False
        Try

            ' With no work array, the function returns False without touching the database.
            If (JISYFDW2 Is Nothing) Then Exit Function

            Dim Sql As String = ""
            ' Columns of the second dimension are records; row 0 of a column holds its two-digit
            ' year.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1 Step 1
                ' The first column whose year cell is Nothing or empty ends the scan, so later
                ' columns are ignored even if they are filled.
                If (JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "") Then Exit For

                ' 西暦変換
                Dim wMAX6 As String = ((Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101")
                ' Year "18" becomes "20180101", which is parsed as 2018/01/01 and turned back into
                ' a string by CStr in the current culture's date format. The range check below
                ' compares that string with the bounds as text, so the bounds must use the same
                ' format to compare correctly.
                Dim NENDO As String =
                                    CStr(DateTime.Parse(wMAX6.Substring(0, 4) + "/" + wMAX6.Substring(4, 2) + "/" +
                                                   wMAX6.Substring(6, 2)))
                ' Uses And, not AndAlso, so all four tests are evaluated for each column.
                If (JISYFDW2(7, i) = "Y07011FZ") And (JISYFDW2(3, i) = "01") And
                   (NENDO >= g開始年度) And (NENDO <= g終了年度) Then
                    Dim w都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim w都道府県内管理番号 As String = "00"
                    ' Key layout is year + "000000" + prefecture number + HCD as three digits + "00". For
                    ' example, 2018, "13" and "101" give "20180000001310100". UPDATE finds rows by
                    ' this key, so changing the layout orphans existing rows and makes the code
                    ' insert duplicates.
                    Dim w結合キー As String =
                        DateTime.Parse(NENDO).ToString("yyyy") + "000000" + w都道府県番号 + Val(JISYFDW2(2, i)).ToString("000") +
                        Integer.Parse(w都道府県内管理番号).ToString("00")
                    ' Single quotes are doubled because the key is pasted into the SQL text
                    ' between quotes.
                    Dim wSQL結合キー As String = w結合キー.Replace("'", "''")
                    ' Val drops leading zeros, so prefecture "01" is written to TCD as 1, while
                    ' the key keeps the caller's text "01".
                    Dim wSQL都道府県番号 As String = (Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "")
                    ' Only columns whose HCD is found by ワーク有 in 保険者マスタ with SEL=1 are written;
                    ' other columns are skipped without any message.
                    If (ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1")) Then
                        ' Each of the four lookups uses this column's year, TCD and HCD but a
                        ' different REC. Each result is indexed directly below, so a returned
                        ' array shorter than the indices used raises an exception that ends the
                        ' loop.
                        Dim MAI03() As String = ワーク参照1("JISYFDW2", "DATA[]",
                                                            "様式=Y07011FZ AND REC=03 AND NENDO=" + JISYFDW2(0, i) +
                                                            " AND TCD=" +
                                                            JISYFDW2(1, i) + " AND HCD=" + JISYFDW2(2, i),
                                                            i + 1)
                        Dim MAI06() As String = ワーク参照1("JISYFDW2", "DATA[]",
                                                            "様式=Y07011FZ AND REC=06 AND NENDO=" + JISYFDW2(0, i) +
                                                            " AND TCD=" +
                                                            JISYFDW2(1, i) + " AND HCD=" + JISYFDW2(2, i),
                                i + 1)
                        Dim MAI09() As String = ワーク参照1("JISYFDW2", "DATA[]",
                                                            "様式=Y07011FZ AND REC=09 AND NENDO=" + JISYFDW2(0, i) +
                                                            " AND TCD=" +
                                                            JISYFDW2(1, i) + " AND HCD=" + JISYFDW2(2, i),
                                i + 1)
                        Dim MAI12() As String = ワーク参照1("JISYFDW2", "DATA[]",
                                                            "様式=Y07011FZ AND REC=12 AND NENDO=" + JISYFDW2(0, i) +
                                                            " AND TCD=" +
                                                            JISYFDW2(1, i) + " AND HCD=" + JISYFDW2(2, i),
                                i + 1)
                        ' The UPDATE sets every column, CHKKEY included, so an existing row is
                        ' fully overwritten. Val turns blank or non-numeric cells into 0.
                        Sql = ""
                        Sql += "UPDATE JISY08F122Z"
                        Sql += "   SET "
                        Sql += "NENDO = '" + NENDO + "'"
                        ' TUKI is always null and DIV is the number 0, since "00" is written
                        ' without quotes.
                        Sql += ",TUKI = " + "null"
                        Sql += ",TCD = " + wSQL都道府県番号
                        Sql += ",HCD = " + Val(JISYFDW2(2, i)).ToString("000")
                        Sql += ",DIV = " + "00"
                        Sql += ",CHKKEY = '" + wSQL結合キー + "'"
                        ' Row 78 is divided by 100000000; for example 250000000 becomes 2.5. The &
                        ' "" step formats the Double using the current culture.
                        Sql += ",J0151 = " + (Val(JISYFDW2(78, i)) / 100000000 & "")
                        Sql += ",J1501 = " + (Val(MAI03(26)) & "")
                        Sql += ",J1502 = " + (Val(MAI03(27)) & "")
                        Sql += ",J1503 = " + (Val(MAI03(28)) & "")
                        ' J1311 comes from index 25, ahead of J1501 to J1509 at indices 26 to 33;
                        ' the same mapping repeats for MAI06 into the J2 columns.
                        Sql += ",J1311 = " + (Val(MAI03(25)) & "")
                        Sql += ",J1504 = " + (Val(MAI03(29)) & "")
                        Sql += ",J1505 = " + (Val(MAI03(30)) & "")
                        Sql += ",J1506 = " + (Val(MAI03(31)) & "")
                        Sql += ",J1508 = " + (Val(MAI03(32)) & "")
                        Sql += ",J1509 = " + (Val(MAI03(33)) & "")
                        Sql += ",J2501 = " + (Val(MAI06(26)) & "")
                        Sql += ",J2502 = " + (Val(MAI06(27)) & "")
                        Sql += ",J2503 = " + (Val(MAI06(28)) & "")
                        Sql += ",J2311 = " + (Val(MAI06(25)) & "")
                        Sql += ",J2504 = " + (Val(MAI06(29)) & "")
                        Sql += ",J2505 = " + (Val(MAI06(30)) & "")
                        Sql += ",J2506 = " + (Val(MAI06(31)) & "")
                        Sql += ",J2508 = " + (Val(MAI06(32)) & "")
                        Sql += ",J2509 = " + (Val(MAI06(33)) & "")
                        ' For records 09 and 12, indices 9 to 13 fill the 01 to 05 columns, and
                        ' indices 14 and 15 fill the 08 and 09 columns.
                        Sql += ",J3501 = " + (Val(MAI09(9)) & "")
                        Sql += ",J3502 = " + (Val(MAI09(10)) & "")
                        Sql += ",J3503 = " + (Val(MAI09(11)) & "")
                        Sql += ",J3504 = " + (Val(MAI09(12)) & "")
                        Sql += ",J3505 = " + (Val(MAI09(13)) & "")
                        Sql += ",J3508 = " + (Val(MAI09(14)) & "")
                        Sql += ",J3509 = " + (Val(MAI09(15)) & "")
                        Sql += ",J4501 = " + (Val(MAI12(9)) & "")
                        Sql += ",J4502 = " + (Val(MAI12(10)) & "")
                        Sql += ",J4503 = " + (Val(MAI12(11)) & "")
                        Sql += ",J4504 = " + (Val(MAI12(12)) & "")
                        Sql += ",J4505 = " + (Val(MAI12(13)) & "")
                        Sql += ",J4508 = " + (Val(MAI12(14)) & "")
                        Sql += ",J4509 = " + (Val(MAI12(15)) & "")
                        ' New and updated rows get SEL 0 and today's date, formatted as text by
                        ' CStr.
                        Sql += ",SEL = " + "0"
                        Sql += ",CDATE = '" + CStr(Date.Today) + "'"
                        Sql += " WHERE "
                        Sql += "CHKKEY = '" + wSQL結合キー + "'"

                        ' When the UPDATE's result, converted with CInt, is zero or less, no row
                        ' has this key yet, so one is inserted.
                        If CInt(dbj.ExecuteSql5(Sql)) <= 0 Then
                            Sql = ""
                            ' The column list and the value list must stay in the same order as
                            ' each other and match the UPDATE; otherwise values land in the wrong
                            ' columns or the two paths store different data.
                            Sql += "Insert Into JISY08F122Z"
                            Sql += "  ("
                            Sql += "NENDO"
                            Sql += ",TUKI"
                            Sql += ",TCD"
                            Sql += ",HCD"
                            Sql += ",DIV"
                            Sql += ",CHKKEY"
                            Sql += ",J0151"
                            Sql += ",J1501"
                            Sql += ",J1502"
                            Sql += ",J1503"
                            Sql += ",J1311"
                            Sql += ",J1504"
                            Sql += ",J1505"
                            Sql += ",J1506"
                            Sql += ",J1508"
                            Sql += ",J1509"
                            Sql += ",J2501"
                            Sql += ",J2502"
                            Sql += ",J2503"
                            Sql += ",J2311"
                            Sql += ",J2504"
                            Sql += ",J2505"
                            Sql += ",J2506"
                            Sql += ",J2508"
                            Sql += ",J2509"
                            Sql += ",J3501"
                            Sql += ",J3502"
                            Sql += ",J3503"
                            Sql += ",J3504"
                            Sql += ",J3505"
                            Sql += ",J3508"
                            Sql += ",J3509"
                            Sql += ",J4501"
                            Sql += ",J4502"
                            Sql += ",J4503"
                            Sql += ",J4504"
                            Sql += ",J4505"
                            Sql += ",J4508"
                            Sql += ",J4509"
                            Sql += ",SEL"
                            Sql += ",CDATE"
                            Sql += ") Values  ("
                            Sql += " '" + NENDO + "'"
                            Sql += ", " + "null"
                            Sql += "," + wSQL都道府県番号
                            Sql += "," + Val(JISYFDW2(2, i)).ToString("000")
                            Sql += "," + "00"
                            Sql += ",'" + wSQL結合キー + "'"
                            Sql += "," + (Val(JISYFDW2(78, i)) / 100000000 & "")
                            Sql += "," + (Val(MAI03(26)) & "")
                            Sql += "," + (Val(MAI03(27)) & "")
                            Sql += "," + (Val(MAI03(28)) & "")
                            Sql += "," + (Val(MAI03(25)) & "")
                            Sql += "," + (Val(MAI03(29)) & "")
                            Sql += "," + (Val(MAI03(30)) & "")
                            Sql += "," + (Val(MAI03(31)) & "")
                            Sql += "," + (Val(MAI03(32)) & "")
                            Sql += "," + (Val(MAI03(33)) & "")
                            Sql += "," + (Val(MAI06(26)) & "")
                            Sql += "," + (Val(MAI06(27)) & "")
                            Sql += "," + (Val(MAI06(28)) & "")
                            Sql += "," + (Val(MAI06(25)) & "")
                            Sql += "," + (Val(MAI06(29)) & "")
                            Sql += "," + (Val(MAI06(30)) & "")
                            Sql += "," + (Val(MAI06(31)) & "")
                            Sql += "," + (Val(MAI06(32)) & "")
                            Sql += "," + (Val(MAI06(33)) & "")
                            Sql += "," + (Val(MAI09(9)) & "")
                            Sql += "," + (Val(MAI09(10)) & "")
                            Sql += "," + (Val(MAI09(11)) & "")
                            Sql += "," + (Val(MAI09(12)) & "")
                            Sql += "," + (Val(MAI09(13)) & "")
                            Sql += "," + (Val(MAI09(14)) & "")
                            Sql += "," + (Val(MAI09(15)) & "")
                            Sql += "," + (Val(MAI12(9)) & "")
                            Sql += "," + (Val(MAI12(10)) & "")
                            Sql += "," + (Val(MAI12(11)) & "")
                            Sql += "," + (Val(MAI12(12)) & "")
                            Sql += "," + (Val(MAI12(13)) & "")
                            Sql += "," + (Val(MAI12(14)) & "")
                            Sql += "," + (Val(MAI12(15)) & "")
                            Sql += "," + "0"
                            Sql += ", '" + CStr(Date.Today) + "'"
                            Sql += ")"

                            ' The insert's result is not checked, and the loop moves on to the
                            ' next column.
                            Dim wn As Integer = CInt(dbj.ExecuteSql5(Sql))
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Prefixes the function name to the message and keeps the original as the inner
            ' exception, so the caller gets an exception for a failure, never a False return.
            Throw New Exception("DJIY07011FZ15 " + ex.Message, ex)
        End Try

        DJIY07011FZ15 = True
    End Function
End Class

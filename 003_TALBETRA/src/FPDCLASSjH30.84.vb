' Copies insurer-level figures from the two-dimensional work array JISYFDW2 into table
' JISY08KF712, one table row for each matching column of the array. The function walks the array's
' columns until the first empty year cell. It keeps columns whose form code equals g様式, whose
' record kind is "01" and whose year falls in the requested range, and it requires ワーク有 to return
' True for the insurer code. For each kept column it fetches the REC 03, 06, 09 and 12 records
' through ワーク参照1 and builds an UPDATE keyed on KBN and CHKKEY. When that update reports nothing
' changed, it sends an INSERT with the same values.
Option Explicit On

Imports TALBETRA.ProjData
Partial Public Class FPDCLASSjH30

#Region "共通編集データ加工"

    '/***********************************************************/
    '/* ﾃﾞｰﾀ編集区分   DJIY070111F1   保険者枚数                */
    '/***********************************************************/

    Public Function DJIY070111F15(ByVal g開始年度 As String,
                               ByVal g終了年度 As String,
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                               ByVal g様式 As String,
                               ByVal g区分 As String) As Boolean

        ' False is returned only on the early exit below. Exceptions are rethrown rather than
        ' turned into False, and True is set after the loop even when no column matched.
        DJIY070111F15 = False

        Try

            ' A missing work array is the only case reported as False.
            If JISYFDW2 Is Nothing Then
                DJIY070111F15 = False
                Exit Function
            End If

            ' udpstr holds one SQL statement at a time and is cleared before each UPDATE and again
            ' before the INSERT.
            Dim udpstr As String
            udpstr = ""

            ' Columns of the second dimension are records, and row indexes select fields within a
            ' record: 0 is the year code, 1 and 2 feed TCD and HCD in the lookups, 3 is the record
            ' kind, 7 is the form code and 78 feeds J0151.
            For i = 0 To JISYFDW2.GetLength(1) - 1
                ' The first column with a Nothing or empty year code ends the scan, so records
                ' after a gap are never processed.
                If (JISYFDW2(0, i) Is Nothing) OrElse (JISYFDW2(0, i) = "") Then
                    Exit For
                End If

                Dim 年度 As String
                ' The year cell holds an offset from 2000. For example, "19" gives 2019 and 年月
                ' "20190101", which the next line parses as January 1 of that year.
                Dim 年月 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                年度 = Date.Parse(年月.Substring(0, 4) & "/" & 年月.Substring(4, 2) & "/" & 年月.Substring(6, 2))
                ' 年度 is a String holding the parsed date's text in the current culture, so these
                ' range checks are string comparisons, and the bounds must use the same text form.
                ' Only record kind "01" drives the loop; other kinds are reached through the
                ' lookups below.
                If JISYFDW2(7, i) = g様式 And
                   JISYFDW2(3, i) = "01" And
                   年度 >= g開始年度 And
                   年度 <= g終了年度 Then

                    Dim tdfk, hknjanum As String
                    Dim d As String
                    Dim key As String

                    ' tdfk comes from the parameter, not from the record's own field 1, which is
                    ' used only in the lookup filters.
                    tdfk = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    hknjanum = "00"
                    d = g区分
                    ' CHKKEY joins the year, six zeros, the prefecture code, the insurer code
                    ' padded to three digits and the fixed "00". For example, 2019, prefecture
                    ' "13" and insurer cell "5" give "20190000001300500".
                    key = Date.Parse(年度).ToString("yyyy") & "000000" & tdfk & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(hknjanum).ToString("00")

                    '2018/04/24　保険者番号を保険者マスタから取得
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' Each array is fetched for the same form, year, prefecture and insurer
                        ' with a different REC code, passing i + 1. The code reads fixed positions
                        ' 25–33 from REC 03 and 06 and positions 9–15 from REC 09 and 12, so each
                        ' returned array must reach those indexes.
                        Dim 保険者基本情報() As String
                        Dim 保険者負担限度額() As String
                        Dim 保険者食費負担限度額() As String
                        Dim 保険者負担額軽減() As String

                        保険者基本情報 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=03" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        保険者負担限度額 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=06" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        保険者食費負担限度額 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=09" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        保険者負担額軽減 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=12" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The UPDATE rewrites every column, including the key columns, of the row
                        ' found by KBN and CHKKEY.
                        udpstr = ""
                        udpstr = udpstr & "UPDATE JISY08KF712"
                        udpstr = udpstr & "   SET "
                        udpstr = udpstr & "NENDO = '" & 年度 & "'"
                        ' TUKI is always written as SQL null.
                        udpstr = udpstr & ",TUKI = " & "null"
                        ' TCD and HCD are concatenated without quotes, unlike NENDO, KBN and
                        ' CHKKEY. HCD is the zero-padded text, such as "005".
                        udpstr = udpstr & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        udpstr = udpstr & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        udpstr = udpstr & ",DIV = " & "00"
                        udpstr = udpstr & ",KBN = '" & g区分 & "'"
                        ' After CHKKEY, J0151 takes field 78 divided by 100,000,000, so 250000000
                        ' becomes 2.5. Val yields 0 for text that does not start with a number,
                        ' and the same applies to every J column below.
                        udpstr = udpstr & ",CHKKEY = '" & key & "'"

                        '保険者基本情報
                        udpstr = udpstr & ",J0151 = " & Val(JISYFDW2(78, i)) / 100000000

                        '一般世帯
                        udpstr = udpstr & ",J1501 = " & Val(保険者基本情報(26))
                        udpstr = udpstr & ",J1502 = " & Val(保険者基本情報(27))
                        udpstr = udpstr & ",J1503 = " & Val(保険者基本情報(28))
                        ' J1311 takes index 25, ahead of indexes 26–28 used for J1501–J1503. The
                        ' INSERT repeats this order, which keeps its columns and values aligned.
                        udpstr = udpstr & ",J1311 = " & Val(保険者基本情報(25))

                        '市町村民税非課税世帯
                        udpstr = udpstr & ",J1504 = " & Val(保険者基本情報(29))
                        udpstr = udpstr & ",J1505 = " & Val(保険者基本情報(30))
                        udpstr = udpstr & ",J1506 = " & Val(保険者基本情報(31))
                        udpstr = udpstr & ",J1508 = " & Val(保険者基本情報(32))
                        udpstr = udpstr & ",J1509 = " & Val(保険者基本情報(33))

                        '特定入所者
                        udpstr = udpstr & ",J2501 = " & Val(保険者負担限度額(26))
                        udpstr = udpstr & ",J2502 = " & Val(保険者負担限度額(27))
                        udpstr = udpstr & ",J2503 = " & Val(保険者負担限度額(28))
                        ' J2311 follows the same pattern with the REC 06 array, taking index 25
                        ' after indexes 26–28.
                        udpstr = udpstr & ",J2311 = " & Val(保険者負担限度額(25))

                        '補足給付
                        '市町村民税非課税世帯
                        udpstr = udpstr & ",J2504 = " & Val(保険者負担限度額(29))
                        udpstr = udpstr & ",J2505 = " & Val(保険者負担限度額(30))
                        udpstr = udpstr & ",J2506 = " & Val(保険者負担限度額(31))
                        udpstr = udpstr & ",J2508 = " & Val(保険者負担限度額(32))
                        udpstr = udpstr & ",J2509 = " & Val(保険者負担限度額(33))

                        '補足給付
                        '老齢福祉年金受給者
                        udpstr = udpstr & ",J3501 = " & Val(保険者食費負担限度額(9))
                        ' The REC 09 and REC 12 arrays are read from positions 9–15, a different
                        ' layout from REC 03 and 06.
                        udpstr = udpstr & ",J3502 = " & Val(保険者食費負担限度額(10))
                        udpstr = udpstr & ",J3503 = " & Val(保険者食費負担限度額(11))
                        udpstr = udpstr & ",J3504 = " & Val(保険者食費負担限度額(12))

                        '補足給付
                        '市町村民税非課税世帯
                        udpstr = udpstr & ",J3505 = " & Val(保険者食費負担限度額(13))
                        udpstr = udpstr & ",J3508 = " & Val(保険者食費負担限度額(14))
                        udpstr = udpstr & ",J3509 = " & Val(保険者食費負担限度額(15))

                        '特定入所者
                        '老齢福祉年金受給者
                        udpstr = udpstr & ",J4501 = " & Val(保険者負担額軽減(9))
                        udpstr = udpstr & ",J4502 = " & Val(保険者負担額軽減(10))
                        udpstr = udpstr & ",J4503 = " & Val(保険者負担額軽減(11))
                        udpstr = udpstr & ",J4504 = " & Val(保険者負担額軽減(12))

                        '特定入所者
                        '市町村民税非課税世帯
                        udpstr = udpstr & ",J4505 = " & Val(保険者負担額軽減(13))
                        udpstr = udpstr & ",J4508 = " & Val(保険者負担額軽減(14))
                        udpstr = udpstr & ",J4509 = " & Val(保険者負担額軽減(15))

                        ' Every write resets SEL to 0. CDATE receives today's date as text in the
                        ' current culture's format, inside quotes.
                        udpstr = udpstr & ",SEL = " & "0"
                        udpstr = udpstr & ",CDATE = '" & CDate(Date.Today) & "'"
                        udpstr = udpstr & " WHERE "
                        udpstr = udpstr & "KBN = '" & d & "'"
                        ' Only KBN and CHKKEY select the row, so running again for the same
                        ' section and key overwrites the earlier values instead of adding a row.
                        udpstr = udpstr & " AND CHKKEY = '" & key & "'"

                        ' The result is converted with CInt. Zero or less is treated as no row
                        ' updated, and the same values are then inserted as a new row.
                        If CInt(dbj.ExecuteSql5(udpstr)) <= 0 Then
                            udpstr = ""
                            ' The column list here and the value list below must stay in the same
                            ' order, since the INSERT matches them by position.
                            udpstr = udpstr & "Insert Into JISY08KF712"
                            udpstr = udpstr & "  ("
                            udpstr = udpstr & "NENDO"
                            udpstr = udpstr & ",TUKI"
                            udpstr = udpstr & ",TCD"
                            udpstr = udpstr & ",HCD"
                            udpstr = udpstr & ",DIV"
                            udpstr = udpstr & ",KBN"
                            udpstr = udpstr & ",CHKKEY"

                            udpstr = udpstr & ",J0151"

                            '一般世帯
                            udpstr = udpstr & ",J1501"
                            udpstr = udpstr & ",J1502"
                            udpstr = udpstr & ",J1503"
                            udpstr = udpstr & ",J1311"

                            '市町村民税非課税世帯
                            udpstr = udpstr & ",J1504"
                            udpstr = udpstr & ",J1505"
                            udpstr = udpstr & ",J1506"
                            udpstr = udpstr & ",J1508"
                            udpstr = udpstr & ",J1509"

                            '特定入所者
                            udpstr = udpstr & ",J2501"
                            udpstr = udpstr & ",J2502"
                            udpstr = udpstr & ",J2503"
                            udpstr = udpstr & ",J2311"

                            '補足給付
                            '市町村民税非課税世帯
                            udpstr = udpstr & ",J2504"
                            udpstr = udpstr & ",J2505"
                            udpstr = udpstr & ",J2506"
                            udpstr = udpstr & ",J2508"
                            udpstr = udpstr & ",J2509"

                            '補足給付
                            '老齢福祉年金受給者
                            udpstr = udpstr & ",J3501"
                            udpstr = udpstr & ",J3502"
                            udpstr = udpstr & ",J3503"
                            udpstr = udpstr & ",J3504"
                            '補足給付
                            '市町村民税非課税世帯
                            udpstr = udpstr & ",J3505"
                            udpstr = udpstr & ",J3508"
                            udpstr = udpstr & ",J3509"

                            '特定入所者
                            '老齢福祉年金受給者
                            udpstr = udpstr & ",J4501"
                            udpstr = udpstr & ",J4502"
                            udpstr = udpstr & ",J4503"
                            udpstr = udpstr & ",J4504"
                            '特定入所者
                            '市町村民税非課税世帯
                            udpstr = udpstr & ",J4505"
                            udpstr = udpstr & ",J4508"
                            udpstr = udpstr & ",J4509"

                            udpstr = udpstr & ",SEL"
                            udpstr = udpstr & ",CDATE"
                            udpstr = udpstr & ") Values  ("
                            ' The values repeat the UPDATE's expressions in column order, with
                            ' NENDO, KBN and CHKKEY quoted and the other values concatenated as
                            ' they are.
                            udpstr = udpstr & " '" & 年度 & "'"
                            udpstr = udpstr & ", null"
                            udpstr = udpstr & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            udpstr = udpstr & "," & Val(JISYFDW2(2, i)).ToString("000")
                            udpstr = udpstr & "," & "00"
                            udpstr = udpstr & ", '" & g区分 & "'"
                            udpstr = udpstr & ",'" & key & "'"
                            '保険者基本情報
                            udpstr = udpstr & "," & Val(JISYFDW2(78, i)) / 100000000

                            '一般世帯
                            udpstr = udpstr & "," & Val(保険者基本情報(26))
                            udpstr = udpstr & "," & Val(保険者基本情報(27))
                            udpstr = udpstr & "," & Val(保険者基本情報(28))
                            udpstr = udpstr & "," & Val(保険者基本情報(25))

                            '市町村民税非課税世帯
                            udpstr = udpstr & "," & Val(保険者基本情報(29))
                            udpstr = udpstr & "," & Val(保険者基本情報(30))
                            udpstr = udpstr & "," & Val(保険者基本情報(31))
                            udpstr = udpstr & "," & Val(保険者基本情報(32))
                            udpstr = udpstr & "," & Val(保険者基本情報(33))

                            '特定入所者
                            udpstr = udpstr & "," & Val(保険者負担限度額(26))
                            udpstr = udpstr & "," & Val(保険者負担限度額(27))
                            udpstr = udpstr & "," & Val(保険者負担限度額(28))
                            udpstr = udpstr & "," & Val(保険者負担限度額(25))

                            '補足給付
                            '市町村民税非課税世帯
                            udpstr = udpstr & "," & Val(保険者負担限度額(29))
                            udpstr = udpstr & "," & Val(保険者負担限度額(30))
                            udpstr = udpstr & "," & Val(保険者負担限度額(31))
                            udpstr = udpstr & "," & Val(保険者負担限度額(32))
                            udpstr = udpstr & "," & Val(保険者負担限度額(33))

                            '補足給付
                            '老齢福祉年金受給者
                            udpstr = udpstr & "," & Val(保険者食費負担限度額(9))
                            udpstr = udpstr & "," & Val(保険者食費負担限度額(10))
                            udpstr = udpstr & "," & Val(保険者食費負担限度額(11))
                            udpstr = udpstr & "," & Val(保険者食費負担限度額(12))

                            '補足給付
                            '市町村民税非課税世帯
                            udpstr = udpstr & "," & Val(保険者食費負担限度額(13))
                            udpstr = udpstr & "," & Val(保険者食費負担限度額(14))
                            udpstr = udpstr & "," & Val(保険者食費負担限度額(15))

                            '特定入所者
                            '老齢福祉年金受給者
                            udpstr = udpstr & "," & Val(保険者負担額軽減(9))
                            udpstr = udpstr & "," & Val(保険者負担額軽減(10))
                            udpstr = udpstr & "," & Val(保険者負担額軽減(11))
                            udpstr = udpstr & "," & Val(保険者負担額軽減(12))

                            '特定入所者
                            '市町村民税非課税世帯
                            udpstr = udpstr & "," & Val(保険者負担額軽減(13))
                            udpstr = udpstr & "," & Val(保険者負担額軽減(14))
                            udpstr = udpstr & "," & Val(保険者負担額軽減(15))

                            udpstr = udpstr & "," & "0"
                            ' CDATE gets the same culture-formatted date text used in the UPDATE.
                            udpstr = udpstr & ", '" & CDate(Date.Today) & "'"
                            udpstr = udpstr & ")"
                            '処理DB SQLServer 2008
                            Dim 件数 As Integer = dbj.ExecuteSql5(udpstr)
                        End If
                    End If

                End If
            Next
        Catch ex As Exception
            ' Any failure, including a lookup array too short for one of the fixed indexes, is
            ' rethrown with the function name and g区分 prefixed, and the original is kept as the
            ' inner exception.
            Throw New Exception("DJIY070111F15(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' True is returned once the scan finishes, whether or not any row was written.
        DJIY070111F15 = True

    End Function
#End Region

End Class

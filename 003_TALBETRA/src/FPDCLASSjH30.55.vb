' Writes qualifying records from the shared two-dimensional array JISYFDW2 into table JISY07011,
' one row per record. For each record it first runs an UPDATE keyed on CHKKEY, and falls back to
' an INSERT with the same values when the update reports no row. The second array index selects a
' record and the first selects a field, and the scan stops at the first record whose field 0 is
' empty. A record qualifies when field 7 equals the requested 様式, field 3 is "01", its year text
' lies in the requested range, and ワーク有 returns True. Its nine four-field groups and fields 44 and
' 45 fill most columns. Two arrays that ワーク参照1 returns for REC 02 and REC 03 of the same year, TCD
' and HCD fill the rest, and every statement runs through dbj.ExecuteSql5.
Option Explicit On

Partial Public Class FPDCLASSjH30
    '
    ' 更新ＳＱＬ作成（JISY07011）
    '
    Public Function DJIY060111Z11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal gDIV As Integer) As Boolean

        ' The result stays False only on the early exit below. Every other path either reaches the
        ' final assignment to True or throws from the Catch block, so callers get False only when
        ' JISYFDW2 is Nothing.
        DJIY060111Z11 = False
        ' Any exception in the loop is caught below and rethrown. This includes a date parse
        ' error, an index error on a short I1 or I2 array, or an error raised by a statement call.
        ' Statements already run for earlier records are not undone here.
        Try
            ' With no work array there is nothing to write, so the method returns False without
            ' touching the table.
            If JISYFDW2 Is Nothing Then
                DJIY060111Z11 = False
                Exit Function
            End If

            ' sSql is rebuilt from empty for each qualifying record and serves first for the
            ' UPDATE and then, if needed, for the INSERT.
            Dim sSql As String = ""
            ' GetLength(1) counts records because the second index selects the record. An array
            ' whose second dimension has length zero runs no iterations, and the method still
            ' returns True.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' Records must be packed from index 0. The first record with a missing year field
                ' ends the scan, and records after it are ignored even if they are filled.
                If JISYFDW2(0, i) Is Nothing Then
                    Exit For
                End If
                ' An empty year string ends the scan the same way as Nothing. A year of spaces
                ' only does not end it: Val reads it as 0, which gives the year 2000.
                If JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                ' Field 0 holds a year offset from 2000. For example "18" gives Val 18, then 18 +
                ' 2000 = 2018, then the text "20180101", the first of January of that year. Val
                ' reads only leading digits, so "18a" also gives 2018.
                Dim p西暦年 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The parsed Date is assigned to a String, so s年度 holds the date's text form under
                ' the current culture rather than a Date. That text is what goes into NENDO, into
                ' the Refer filters and into the range test below.
                Dim s年度 As String = Date.Parse(p西暦年.Substring(0, 4) & "/" & p西暦年.Substring(4, 2) & "/" & p西暦年.Substring(6, 2))

                ' Every test here compares strings. Field 7 must equal g様式, field 3 must be "01",
                ' and s年度 must lie between the bounds by text order. So g開始年度 and g終了年度 must use
                ' the same text form as s年度 for the range to behave like a date range. VB's And
                ' evaluates every operand, so all fields are read even when an earlier test
                ' already fails.
                If JISYFDW2(7, i) = g様式 And JISYFDW2(3, i) = "01" And s年度 >= g開始年度 And s年度 <= g終了年度 Then

                    ' The prefecture number is used exactly as the caller passed it, with no
                    ' padding, both in the key and in the TCD column.
                    Dim p都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The key is the four-digit year, six zeros, the prefecture number, the HCD
                    ' from row 2 as three digits, then gDIV as two digits. For example, year 2018,
                    ' prefecture "13", HCD "005" and gDIV 1 give "20180000001300501".
                    Dim s出力ID As String = Date.Parse(s年度).ToString("yyyy") & "000000" & p都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & gDIV.ToString("00")
                    ' ワーク有 receives the record's HCD, the name 保険者マスタ, the column HCD and a filter
                    ' on the requested prefecture with SEL=1. Nothing is written for this record
                    ' unless it returns True, and a record that fails is skipped without any
                    ' message.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then

                        ' テーブル値取得
                        Dim J屋内 As String = JISYFDW2(8, i)
                        ' The nine codes sit four fields apart, at 8, 12, 16 and so on up to 40,
                        ' and each code is followed by three numeric fields. Group k therefore
                        ' uses fields 8+4k to 11+4k and writes the columns ending in 01 to 09. For
                        ' example the 居宅 group, k = 1, uses fields 12 to 15 for the columns ending
                        ' in 02.
                        Dim J居宅 As String = JISYFDW2(12, i)
                        Dim J小規多機能 As String = JISYFDW2(16, i)
                        Dim J認知症共用 As String = JISYFDW2(20, i)
                        Dim J特定屋内 As String = JISYFDW2(24, i)
                        Dim J地域密着 As String = JISYFDW2(28, i)
                        Dim J夜間対応 As String = JISYFDW2(32, i)
                        Dim J予防居宅 As String = JISYFDW2(36, i)
                        Dim J予防小規 As String = JISYFDW2(40, i)
                        ' I1 holds the REC=02 values for the same 様式, year, TCD and HCD, with i +
                        ' 1 passed as the last argument. The TCD in this filter is the record's
                        ' own field 1, not the caller's prefecture. Indexes 0 to 19 are read
                        ' below, so a result shorter than 20 elements aborts the run through the
                        ' Catch block.
                        Dim I1() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' I2 is fetched the same way for REC=03 and feeds the J26 and J28 columns.
                        ' It also needs at least 20 elements.
                        Dim I2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The UPDATE sets every column, the key columns included, so an existing
                        ' row with this CHKKEY is fully overwritten with this record's values.
                        sSql = ""
                        'UPDATE
                        sSql = sSql & "UPDATE JISY07011"
                        ' SET
                        sSql = sSql & "   SET "
                        ' NENDO receives the culture-dependent date text held in s年度 as a quoted
                        ' literal, not the two-digit year from field 0.
                        sSql = sSql & "NENDO = '" & s年度 & "'"
                        ' TUKI is written as SQL null on both the update and the insert path.
                        sSql = sSql & ",TUKI = null"
                        ' TCD is written unquoted from the caller's prefecture text as is.
                        sSql = sSql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' HCD is normalised through Val to three digits, so "5" and "005" both
                        ' give 005, and it is written without quotes.
                        sSql = sSql & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' DIV is the caller's gDIV, written unquoted. It also forms the last two
                        ' digits of CHKKEY, so the same record written with a different gDIV gets
                        ' a row of its own.
                        sSql = sSql & ",DIV = " & gDIV
                        ' CHKKEY is both set here and used in the WHERE clause below. The update
                        ' therefore reaches only a row whose key was built from the same year,
                        ' prefecture, HCD and DIV.
                        sSql = sSql & ",CHKKEY = '" & SqlText(s出力ID) & "'"
                        ' For each of the nine groups, the whole code goes into J2001xx and its
                        ' two-character slices go into J2002xx to J2004xx.
                        sSql = sSql & ",J200101 = '" & SqlText(JISYFDW2(8, i)) & "'"
                        ' A non-blank code is cut into three two-character parts, for example
                        ' "112233" into "11", "22" and "33". A shorter code gives shorter or
                        ' empty parts. A Nothing code fails at .Trim with a
                        ' NullReferenceException, which aborts the remaining records.
                        sSql = sSql & ",J200201 = '" & SqlText(If(J屋内.Trim <> "", Mid(J屋内, 1, 2), "")) & "'"
                        sSql = sSql & ",J200301 = '" & SqlText(If(J屋内.Trim <> "", Mid(J屋内, 3, 2), "")) & "'"
                        sSql = sSql & ",J200401 = '" & SqlText(If(J屋内.Trim <> "", Mid(J屋内, 5, 2), "")) & "'"
                        ' p西暦年 is never blank as built above, so only a blank code sends this to
                        ' the empty-string branch.
                        If p西暦年.Trim <> "" And J屋内.Trim <> "" Then
                            ' Refer looks up the name for the trimmed code in 附表事業名, column 中名称,
                            ' filtered on the same year text and 区分=2. The result is stored as
                            ' quoted text in J2040xx.
                            sSql = sSql & ",J204001 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J屋内.Trim) & "'")) & "'"
                        Else
                            sSql = sSql & ",J204001 = ''"
                        End If
                        ' The three numeric fields after each code go to J2041xx, J2044xx and
                        ' J2045xx. Val turns empty or non-numeric text into 0, so blank fields are
                        ' written as 0 instead of failing.
                        sSql = sSql & ",J204101 = " & Val(JISYFDW2(9, i))
                        ' Only the middle value is scaled: it is divided by 100000, so "250000"
                        ' becomes 2.5 and "12345" becomes 0.12345. The resulting Double is
                        ' concatenated unquoted in its default string form.
                        sSql = sSql & ",J204401 = " & Val(JISYFDW2(10, i)) / 100000
                        sSql = sSql & ",J204501 = " & Val(JISYFDW2(11, i))
                        ' The 居宅 group repeats the pattern of the first group, shifted by four
                        ' fields and one column suffix. The remaining groups do the same.
                        sSql = sSql & ",J200102 = '" & SqlText(JISYFDW2(12, i)) & "'"
                        sSql = sSql & ",J200202 = '" & SqlText(If(J居宅.Trim <> "", Mid(J居宅, 1, 2), "")) & "'"
                        sSql = sSql & ",J200302 = '" & SqlText(If(J居宅.Trim <> "", Mid(J居宅, 3, 2), "")) & "'"
                        sSql = sSql & ",J200402 = '" & SqlText(If(J居宅.Trim <> "", Mid(J居宅, 5, 2), "")) & "'"
                        If p西暦年.Trim <> "" And J居宅.Trim <> "" Then
                            sSql = sSql & ",J204002 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J居宅.Trim) & "'")) & "'"
                        Else
                            sSql = sSql & ",J204002 = ''"
                        End If
                        ' For example, fields 13, 14 and 15 holding "3", "150000" and "" give
                        ' J204102 = 3, J204402 = 1.5 and J204502 = 0.
                        sSql = sSql & ",J204102 = " & Val(JISYFDW2(13, i))
                        sSql = sSql & ",J204402 = " & Val(JISYFDW2(14, i)) / 100000
                        sSql = sSql & ",J204502 = " & Val(JISYFDW2(15, i))
                        sSql = sSql & ",J200103 = '" & SqlText(JISYFDW2(16, i)) & "'"
                        sSql = sSql & ",J200203 = '" & SqlText(If(J小規多機能.Trim <> "", Mid(J小規多機能, 1, 2), "")) & "'"
                        sSql = sSql & ",J200303 = '" & SqlText(If(J小規多機能.Trim <> "", Mid(J小規多機能, 3, 2), "")) & "'"
                        sSql = sSql & ",J200403 = '" & SqlText(If(J小規多機能.Trim <> "", Mid(J小規多機能, 5, 2), "")) & "'"
                        If p西暦年.Trim <> "" And J小規多機能.Trim <> "" Then
                            sSql = sSql & ",J204003 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J小規多機能.Trim) & "'")) & "'"
                        Else
                            sSql = sSql & ",J204003 = ''"
                        End If
                        sSql = sSql & ",J204103 = " & Val(JISYFDW2(17, i))
                        sSql = sSql & ",J204403 = " & Val(JISYFDW2(18, i)) / 100000
                        sSql = sSql & ",J204503 = " & Val(JISYFDW2(19, i))
                        sSql = sSql & ",J200104 = '" & SqlText(JISYFDW2(20, i)) & "'"
                        sSql = sSql & ",J200204 = '" & SqlText(If(J認知症共用.Trim <> "", Mid(J認知症共用, 1, 2), "")) & "'"
                        sSql = sSql & ",J200304 = '" & SqlText(If(J認知症共用.Trim <> "", Mid(J認知症共用, 3, 2), "")) & "'"
                        sSql = sSql & ",J200404 = '" & SqlText(If(J認知症共用.Trim <> "", Mid(J認知症共用, 5, 2), "")) & "'"
                        If p西暦年.Trim <> "" And J認知症共用.Trim <> "" Then
                            sSql = sSql & ",J204004 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J認知症共用.Trim) & "'")) & "'"
                        Else
                            sSql = sSql & ",J204004 = ''"
                        End If
                        sSql = sSql & ",J204104 = " & Val(JISYFDW2(21, i))
                        sSql = sSql & ",J204404 = " & Val(JISYFDW2(22, i)) / 100000
                        sSql = sSql & ",J204504 = " & Val(JISYFDW2(23, i))
                        sSql = sSql & ",J200105 = '" & SqlText(JISYFDW2(24, i)) & "'"
                        sSql = sSql & ",J200205 = '" & SqlText(If(J特定屋内.Trim <> "", Mid(J特定屋内, 1, 2), "")) & "'"
                        sSql = sSql & ",J200305 = '" & SqlText(If(J特定屋内.Trim <> "", Mid(J特定屋内, 3, 2), "")) & "'"
                        sSql = sSql & ",J200405 = '" & SqlText(If(J特定屋内.Trim <> "", Mid(J特定屋内, 5, 2), "")) & "'"
                        If p西暦年.Trim <> "" And J特定屋内.Trim <> "" Then
                            sSql = sSql & ",J204005 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J特定屋内.Trim) & "'")) & "'"
                        Else
                            sSql = sSql & ",J204005 = ''"
                        End If
                        sSql = sSql & ",J204105 = " & Val(JISYFDW2(25, i))
                        sSql = sSql & ",J204405 = " & Val(JISYFDW2(26, i)) / 100000
                        sSql = sSql & ",J204505 = " & Val(JISYFDW2(27, i))
                        sSql = sSql & ",J200106 = '" & SqlText(JISYFDW2(28, i)) & "'"
                        sSql = sSql & ",J200206 = '" & SqlText(If(J地域密着.Trim <> "", Mid(J地域密着, 1, 2), "")) & "'"
                        sSql = sSql & ",J200306 = '" & SqlText(If(J地域密着.Trim <> "", Mid(J地域密着, 3, 2), "")) & "'"
                        sSql = sSql & ",J200406 = '" & SqlText(If(J地域密着.Trim <> "", Mid(J地域密着, 5, 2), "")) & "'"
                        If p西暦年.Trim <> "" And J地域密着.Trim <> "" Then
                            sSql = sSql & ",J204006 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J地域密着.Trim) & "'")) & "'"
                        Else
                            sSql = sSql & ",J204006 = ''"
                        End If
                        sSql = sSql & ",J204106 = " & Val(JISYFDW2(29, i))
                        sSql = sSql & ",J204406 = " & Val(JISYFDW2(30, i)) / 100000
                        sSql = sSql & ",J204506 = " & Val(JISYFDW2(31, i))
                        sSql = sSql & ",J200107 = '" & SqlText(JISYFDW2(32, i)) & "'"
                        sSql = sSql & ",J200207 = '" & SqlText(If(J夜間対応.Trim <> "", Mid(J夜間対応, 1, 2), "")) & "'"
                        sSql = sSql & ",J200307 = '" & SqlText(If(J夜間対応.Trim <> "", Mid(J夜間対応, 3, 2), "")) & "'"
                        sSql = sSql & ",J200407 = '" & SqlText(If(J夜間対応.Trim <> "", Mid(J夜間対応, 5, 2), "")) & "'"
                        If p西暦年.Trim <> "" And J夜間対応.Trim <> "" Then
                            sSql = sSql & ",J204007 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J夜間対応.Trim) & "'")) & "'"
                        Else
                            sSql = sSql & ",J204007 = ''"
                        End If
                        sSql = sSql & ",J204107 = " & Val(JISYFDW2(33, i))
                        sSql = sSql & ",J204407 = " & Val(JISYFDW2(34, i)) / 100000
                        sSql = sSql & ",J204507 = " & Val(JISYFDW2(35, i))
                        sSql = sSql & ",J200108 = '" & SqlText(JISYFDW2(36, i)) & "'"
                        sSql = sSql & ",J200208 = '" & SqlText(If(J予防居宅.Trim <> "", Mid(J予防居宅, 1, 2), "")) & "'"
                        sSql = sSql & ",J200308 = '" & SqlText(If(J予防居宅.Trim <> "", Mid(J予防居宅, 3, 2), "")) & "'"
                        sSql = sSql & ",J200408 = '" & SqlText(If(J予防居宅.Trim <> "", Mid(J予防居宅, 5, 2), "")) & "'"
                        If p西暦年.Trim <> "" And J予防居宅.Trim <> "" Then
                            sSql = sSql & ",J204008 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J予防居宅.Trim) & "'")) & "'"
                        Else
                            sSql = sSql & ",J204008 = ''"
                        End If
                        sSql = sSql & ",J204108 = " & Val(JISYFDW2(37, i))
                        sSql = sSql & ",J204408 = " & Val(JISYFDW2(38, i)) / 100000
                        sSql = sSql & ",J204508 = " & Val(JISYFDW2(39, i))
                        ' The 予防小規 group at fields 40 to 43 is the last of the nine and writes the
                        ' columns ending in 09.
                        sSql = sSql & ",J200109 = '" & SqlText(JISYFDW2(40, i)) & "'"
                        sSql = sSql & ",J200209 = '" & SqlText(If(J予防小規.Trim <> "", Mid(J予防小規, 1, 2), "")) & "'"
                        sSql = sSql & ",J200309 = '" & SqlText(If(J予防小規.Trim <> "", Mid(J予防小規, 3, 2), "")) & "'"
                        sSql = sSql & ",J200409 = '" & SqlText(If(J予防小規.Trim <> "", Mid(J予防小規, 5, 2), "")) & "'"
                        If p西暦年.Trim <> "" And J予防小規.Trim <> "" Then
                            sSql = sSql & ",J204009 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J予防小規.Trim) & "'")) & "'"
                        Else
                            sSql = sSql & ",J204009 = ''"
                        End If
                        sSql = sSql & ",J204109 = " & Val(JISYFDW2(41, i))
                        sSql = sSql & ",J204409 = " & Val(JISYFDW2(42, i)) / 100000
                        sSql = sSql & ",J204509 = " & Val(JISYFDW2(43, i))
                        ' Fields 44 and 45 follow the nine groups and go straight to J2201 and
                        ' J2205. Field 45 is the highest index read, so the first dimension needs
                        ' at least 46 entries or the read throws.
                        sSql = sSql & ",J2201 = " & Val(JISYFDW2(44, i))
                        sSql = sSql & ",J2205 = " & Val(JISYFDW2(45, i))
                        ' I1 is read in pairs. Even indexes 0 to 16 go to J2341xx and odd indexes
                        ' 1 to 17 go to J2345xx, for suffixes 01 to 09, so index 4 goes to J234103
                        ' and index 5 to J234503.
                        sSql = sSql & ",J234101 = " & Val(I1(0))
                        sSql = sSql & ",J234501 = " & Val(I1(1))
                        sSql = sSql & ",J234102 = " & Val(I1(2))
                        sSql = sSql & ",J234502 = " & Val(I1(3))
                        sSql = sSql & ",J234103 = " & Val(I1(4))
                        sSql = sSql & ",J234503 = " & Val(I1(5))
                        sSql = sSql & ",J234104 = " & Val(I1(6))
                        sSql = sSql & ",J234504 = " & Val(I1(7))
                        sSql = sSql & ",J234105 = " & Val(I1(8))
                        sSql = sSql & ",J234505 = " & Val(I1(9))
                        sSql = sSql & ",J234106 = " & Val(I1(10))
                        sSql = sSql & ",J234506 = " & Val(I1(11))
                        sSql = sSql & ",J234107 = " & Val(I1(12))
                        sSql = sSql & ",J234507 = " & Val(I1(13))
                        sSql = sSql & ",J234108 = " & Val(I1(14))
                        sSql = sSql & ",J234508 = " & Val(I1(15))
                        sSql = sSql & ",J234109 = " & Val(I1(16))
                        sSql = sSql & ",J234509 = " & Val(I1(17))
                        ' The last two I1 values, at indexes 18 and 19, go to J2501 and J2505
                        ' rather than to a suffixed pair.
                        sSql = sSql & ",J2501 = " & Val(I1(18))
                        sSql = sSql & ",J2505 = " & Val(I1(19))
                        ' I2 uses the same pairing into J2641xx and J2645xx, with indexes 18 and
                        ' 19 going to J2801 and J2805.
                        sSql = sSql & ",J264101 = " & Val(I2(0))
                        sSql = sSql & ",J264501 = " & Val(I2(1))
                        sSql = sSql & ",J264102 = " & Val(I2(2))
                        sSql = sSql & ",J264502 = " & Val(I2(3))
                        sSql = sSql & ",J264103 = " & Val(I2(4))
                        sSql = sSql & ",J264503 = " & Val(I2(5))
                        sSql = sSql & ",J264104 = " & Val(I2(6))
                        sSql = sSql & ",J264504 = " & Val(I2(7))
                        sSql = sSql & ",J264105 = " & Val(I2(8))
                        sSql = sSql & ",J264505 = " & Val(I2(9))
                        sSql = sSql & ",J264106 = " & Val(I2(10))
                        sSql = sSql & ",J264506 = " & Val(I2(11))
                        sSql = sSql & ",J264107 = " & Val(I2(12))
                        sSql = sSql & ",J264507 = " & Val(I2(13))
                        sSql = sSql & ",J264108 = " & Val(I2(14))
                        sSql = sSql & ",J264508 = " & Val(I2(15))
                        sSql = sSql & ",J264109 = " & Val(I2(16))
                        sSql = sSql & ",J264509 = " & Val(I2(17))
                        sSql = sSql & ",J2801 = " & Val(I2(18))
                        sSql = sSql & ",J2805 = " & Val(I2(19))
                        ' SEL is set to 0 on every row this method writes.
                        sSql = sSql & ",SEL = 0"
                        ' CDATE gets today's date as quoted text in the current culture's default
                        ' form, and the INSERT writes the same kind of value.
                        sSql = sSql & ",CDATE = '" & Date.Today & "'"
                        ' WHERE
                        sSql = sSql & " WHERE "
                        ' The row is matched by CHKKEY alone, not by NENDO, TCD, HCD or DIV
                        ' separately.
                        sSql = sSql & "CHKKEY = '" & SqlText(s出力ID) & "'"
                        ' The result of ExecuteSql5 decides the path: above 0 means the update
                        ' stands, and zero or less sends the same data through an INSERT. Two
                        ' records with the same key in one run therefore land on one row, and the
                        ' later record wins.
                        If dbj.ExecuteSql5(sSql) <= 0 Then
                            ' The UPDATE text is discarded, and the INSERT is built from scratch
                            ' with the same values.
                            sSql = ""
                            ' INSERT
                            sSql = sSql & "Insert Into JISY07011"
                            sSql = sSql & "  ("
                            ' The column list must stay in the same order as the values list
                            ' below. Adding or moving a column needs the matching change in both
                            ' lists and in the UPDATE above.
                            sSql = sSql & "NENDO"
                            sSql = sSql & ",TUKI"
                            sSql = sSql & ",TCD"
                            sSql = sSql & ",HCD"
                            sSql = sSql & ",DIV"
                            sSql = sSql & ",CHKKEY"
                            ' Within each group the columns run code, the three slices, name, then
                            ' the three numbers, which is the same order the values follow.
                            sSql = sSql & ",J200101"
                            sSql = sSql & ",J200201"
                            sSql = sSql & ",J200301"
                            sSql = sSql & ",J200401"
                            sSql = sSql & ",J204001"
                            sSql = sSql & ",J204101"
                            sSql = sSql & ",J204401"
                            sSql = sSql & ",J204501"
                            sSql = sSql & ",J200102"
                            sSql = sSql & ",J200202"
                            sSql = sSql & ",J200302"
                            sSql = sSql & ",J200402"
                            sSql = sSql & ",J204002"
                            sSql = sSql & ",J204102"
                            sSql = sSql & ",J204402"
                            sSql = sSql & ",J204502"
                            sSql = sSql & ",J200103"
                            sSql = sSql & ",J200203"
                            sSql = sSql & ",J200303"
                            sSql = sSql & ",J200403"
                            sSql = sSql & ",J204003"
                            sSql = sSql & ",J204103"
                            sSql = sSql & ",J204403"
                            sSql = sSql & ",J204503"
                            sSql = sSql & ",J200104"
                            sSql = sSql & ",J200204"
                            sSql = sSql & ",J200304"
                            sSql = sSql & ",J200404"
                            sSql = sSql & ",J204004"
                            sSql = sSql & ",J204104"
                            sSql = sSql & ",J204404"
                            sSql = sSql & ",J204504"
                            sSql = sSql & ",J200105"
                            sSql = sSql & ",J200205"
                            sSql = sSql & ",J200305"
                            sSql = sSql & ",J200405"
                            sSql = sSql & ",J204005"
                            sSql = sSql & ",J204105"
                            sSql = sSql & ",J204405"
                            sSql = sSql & ",J204505"
                            sSql = sSql & ",J200106"
                            sSql = sSql & ",J200206"
                            sSql = sSql & ",J200306"
                            sSql = sSql & ",J200406"
                            sSql = sSql & ",J204006"
                            sSql = sSql & ",J204106"
                            sSql = sSql & ",J204406"
                            sSql = sSql & ",J204506"
                            sSql = sSql & ",J200107"
                            sSql = sSql & ",J200207"
                            sSql = sSql & ",J200307"
                            sSql = sSql & ",J200407"
                            sSql = sSql & ",J204007"
                            sSql = sSql & ",J204107"
                            sSql = sSql & ",J204407"
                            sSql = sSql & ",J204507"
                            sSql = sSql & ",J200108"
                            sSql = sSql & ",J200208"
                            sSql = sSql & ",J200308"
                            sSql = sSql & ",J200408"
                            sSql = sSql & ",J204008"
                            sSql = sSql & ",J204108"
                            sSql = sSql & ",J204408"
                            sSql = sSql & ",J204508"
                            sSql = sSql & ",J200109"
                            sSql = sSql & ",J200209"
                            sSql = sSql & ",J200309"
                            sSql = sSql & ",J200409"
                            sSql = sSql & ",J204009"
                            sSql = sSql & ",J204109"
                            sSql = sSql & ",J204409"
                            sSql = sSql & ",J204509"
                            sSql = sSql & ",J2201"
                            sSql = sSql & ",J2205"
                            sSql = sSql & ",J234101"
                            sSql = sSql & ",J234501"
                            sSql = sSql & ",J234102"
                            sSql = sSql & ",J234502"
                            sSql = sSql & ",J234103"
                            sSql = sSql & ",J234503"
                            sSql = sSql & ",J234104"
                            sSql = sSql & ",J234504"
                            sSql = sSql & ",J234105"
                            sSql = sSql & ",J234505"
                            sSql = sSql & ",J234106"
                            sSql = sSql & ",J234506"
                            sSql = sSql & ",J234107"
                            sSql = sSql & ",J234507"
                            sSql = sSql & ",J234108"
                            sSql = sSql & ",J234508"
                            sSql = sSql & ",J234109"
                            sSql = sSql & ",J234509"
                            sSql = sSql & ",J2501"
                            sSql = sSql & ",J2505"
                            sSql = sSql & ",J264101"
                            sSql = sSql & ",J264501"
                            sSql = sSql & ",J264102"
                            sSql = sSql & ",J264502"
                            sSql = sSql & ",J264103"
                            sSql = sSql & ",J264503"
                            sSql = sSql & ",J264104"
                            sSql = sSql & ",J264504"
                            sSql = sSql & ",J264105"
                            sSql = sSql & ",J264505"
                            sSql = sSql & ",J264106"
                            sSql = sSql & ",J264506"
                            sSql = sSql & ",J264107"
                            sSql = sSql & ",J264507"
                            sSql = sSql & ",J264108"
                            sSql = sSql & ",J264508"
                            sSql = sSql & ",J264109"
                            sSql = sSql & ",J264509"
                            sSql = sSql & ",J2801"
                            sSql = sSql & ",J2805"
                            sSql = sSql & ",SEL"
                            sSql = sSql & ",CDATE"
                            ' The values start here and must line up one for one with the column
                            ' list above.
                            sSql = sSql & ") Values  ("
                            ' Year text, null TUKI, unquoted TCD, three-digit HCD, DIV and the key
                            ' are written exactly as the UPDATE writes them.
                            sSql = sSql & " '" & s年度 & "'"
                            sSql = sSql & ", null"
                            sSql = sSql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sSql = sSql & "," & Val(JISYFDW2(2, i)).ToString("000")
                            sSql = sSql & "," & gDIV
                            sSql = sSql & ",'" & SqlText(s出力ID) & "'"
                            ' Each group's values repeat the slicing and lookup of the UPDATE. A
                            ' change to one path needs the same change in the other, or inserted
                            ' and updated rows will differ.
                            sSql = sSql & ", '" & SqlText(JISYFDW2(8, i)) & "'"
                            sSql = sSql & ",'" & SqlText(If(J屋内.Trim <> "", Mid(J屋内, 1, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J屋内.Trim <> "", Mid(J屋内, 3, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J屋内.Trim <> "", Mid(J屋内, 5, 2), "")) & "'"
                            ' The name lookup runs again for the INSERT, so Refer is called twice
                            ' for each non-blank code whenever the UPDATE finds no row.
                            If p西暦年.Trim <> "" And J屋内.Trim <> "" Then
                                sSql = sSql & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J屋内.Trim) & "'")) & "'"
                            Else
                                sSql = sSql & ",''"
                            End If
                            sSql = sSql & "," & Val(JISYFDW2(9, i))
                            ' The same scaling by 100000 as in the UPDATE applies here; for
                            ' example "100000" becomes 1.
                            sSql = sSql & "," & Val(JISYFDW2(10, i)) / 100000
                            sSql = sSql & "," & Val(JISYFDW2(11, i))
                            sSql = sSql & ", '" & SqlText(JISYFDW2(12, i)) & "'"
                            sSql = sSql & ",'" & SqlText(If(J居宅.Trim <> "", Mid(J居宅, 1, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J居宅.Trim <> "", Mid(J居宅, 3, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J居宅.Trim <> "", Mid(J居宅, 5, 2), "")) & "'"
                            If p西暦年.Trim <> "" And J居宅.Trim <> "" Then
                                sSql = sSql & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J居宅.Trim) & "'")) & "'"
                            Else
                                sSql = sSql & ",''"
                            End If
                            sSql = sSql & "," & Val(JISYFDW2(13, i))
                            sSql = sSql & "," & Val(JISYFDW2(14, i)) / 100000
                            sSql = sSql & "," & Val(JISYFDW2(15, i))
                            sSql = sSql & ", '" & SqlText(JISYFDW2(16, i)) & "'"
                            sSql = sSql & ",'" & SqlText(If(J小規多機能.Trim <> "", Mid(J小規多機能, 1, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J小規多機能.Trim <> "", Mid(J小規多機能, 3, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J小規多機能.Trim <> "", Mid(J小規多機能, 5, 2), "")) & "'"
                            If p西暦年.Trim <> "" And J小規多機能.Trim <> "" Then
                                sSql = sSql & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J小規多機能.Trim) & "'")) & "'"
                            Else
                                sSql = sSql & ",''"
                            End If
                            sSql = sSql & "," & Val(JISYFDW2(17, i))
                            sSql = sSql & "," & Val(JISYFDW2(18, i)) / 100000
                            sSql = sSql & "," & Val(JISYFDW2(19, i))
                            sSql = sSql & ", '" & SqlText(JISYFDW2(20, i)) & "'"
                            sSql = sSql & ",'" & SqlText(If(J認知症共用.Trim <> "", Mid(J認知症共用, 1, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J認知症共用.Trim <> "", Mid(J認知症共用, 3, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J認知症共用.Trim <> "", Mid(J認知症共用, 5, 2), "")) & "'"
                            If p西暦年.Trim <> "" And J認知症共用.Trim <> "" Then
                                sSql = sSql & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J認知症共用.Trim) & "'")) & "'"
                            Else
                                sSql = sSql & ",''"
                            End If
                            sSql = sSql & "," & Val(JISYFDW2(21, i))
                            sSql = sSql & "," & Val(JISYFDW2(22, i)) / 100000
                            sSql = sSql & "," & Val(JISYFDW2(23, i))
                            sSql = sSql & ", '" & SqlText(JISYFDW2(24, i)) & "'"
                            sSql = sSql & ",'" & SqlText(If(J特定屋内.Trim <> "", Mid(J特定屋内, 1, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J特定屋内.Trim <> "", Mid(J特定屋内, 3, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J特定屋内.Trim <> "", Mid(J特定屋内, 5, 2), "")) & "'"
                            If p西暦年.Trim <> "" And J特定屋内.Trim <> "" Then
                                sSql = sSql & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J特定屋内.Trim) & "'")) & "'"
                            Else
                                sSql = sSql & ",''"
                            End If
                            sSql = sSql & "," & Val(JISYFDW2(25, i))
                            sSql = sSql & "," & Val(JISYFDW2(26, i)) / 100000
                            sSql = sSql & "," & Val(JISYFDW2(27, i))
                            sSql = sSql & ", '" & SqlText(JISYFDW2(28, i)) & "'"
                            sSql = sSql & ",'" & SqlText(If(J地域密着.Trim <> "", Mid(J地域密着, 1, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J地域密着.Trim <> "", Mid(J地域密着, 3, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J地域密着.Trim <> "", Mid(J地域密着, 5, 2), "")) & "'"
                            If p西暦年.Trim <> "" And J地域密着.Trim <> "" Then
                                sSql = sSql & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J地域密着.Trim) & "'")) & "'"
                            Else
                                sSql = sSql & ",''"
                            End If
                            sSql = sSql & "," & Val(JISYFDW2(29, i))
                            sSql = sSql & "," & Val(JISYFDW2(30, i)) / 100000
                            sSql = sSql & "," & Val(JISYFDW2(31, i))
                            sSql = sSql & ", '" & SqlText(JISYFDW2(32, i)) & "'"
                            sSql = sSql & ",'" & SqlText(If(J夜間対応.Trim <> "", Mid(J夜間対応, 1, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J夜間対応.Trim <> "", Mid(J夜間対応, 3, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J夜間対応.Trim <> "", Mid(J夜間対応, 5, 2), "")) & "'"
                            If p西暦年.Trim <> "" And J夜間対応.Trim <> "" Then
                                sSql = sSql & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J夜間対応.Trim) & "'")) & "'"
                            Else
                                sSql = sSql & ",''"
                            End If
                            sSql = sSql & "," & Val(JISYFDW2(33, i))
                            sSql = sSql & "," & Val(JISYFDW2(34, i)) / 100000
                            sSql = sSql & "," & Val(JISYFDW2(35, i))
                            sSql = sSql & ", '" & SqlText(JISYFDW2(36, i)) & "'"
                            sSql = sSql & ",'" & SqlText(If(J予防居宅.Trim <> "", Mid(J予防居宅, 1, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J予防居宅.Trim <> "", Mid(J予防居宅, 3, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J予防居宅.Trim <> "", Mid(J予防居宅, 5, 2), "")) & "'"
                            If p西暦年.Trim <> "" And J予防居宅.Trim <> "" Then
                                sSql = sSql & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J予防居宅.Trim) & "'")) & "'"
                            Else
                                sSql = sSql & ",''"
                            End If
                            sSql = sSql & "," & Val(JISYFDW2(37, i))
                            sSql = sSql & "," & Val(JISYFDW2(38, i)) / 100000
                            sSql = sSql & "," & Val(JISYFDW2(39, i))
                            sSql = sSql & ", '" & SqlText(JISYFDW2(40, i)) & "'"
                            sSql = sSql & ",'" & SqlText(If(J予防小規.Trim <> "", Mid(J予防小規, 1, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J予防小規.Trim <> "", Mid(J予防小規, 3, 2), "")) & "'"
                            sSql = sSql & ",'" & SqlText(If(J予防小規.Trim <> "", Mid(J予防小規, 5, 2), "")) & "'"
                            If p西暦年.Trim <> "" And J予防小規.Trim <> "" Then
                                sSql = sSql & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "' AND 区分=2 AND CD='" & SqlText(J予防小規.Trim) & "'")) & "'"
                            Else
                                sSql = sSql & ",''"
                            End If
                            sSql = sSql & "," & Val(JISYFDW2(41, i))
                            sSql = sSql & "," & Val(JISYFDW2(42, i)) / 100000
                            sSql = sSql & "," & Val(JISYFDW2(43, i))
                            ' Fields 44 and 45 come first, then the 20 I1 values and the 20 I2
                            ' values in index order. This matches the column order J2201, J2205,
                            ' J234101, J234501 and so on.
                            sSql = sSql & "," & Val(JISYFDW2(44, i))
                            sSql = sSql & "," & Val(JISYFDW2(45, i))
                            sSql = sSql & "," & Val(I1(0))
                            sSql = sSql & "," & Val(I1(1))
                            sSql = sSql & "," & Val(I1(2))
                            sSql = sSql & "," & Val(I1(3))
                            sSql = sSql & "," & Val(I1(4))
                            sSql = sSql & "," & Val(I1(5))
                            sSql = sSql & "," & Val(I1(6))
                            sSql = sSql & "," & Val(I1(7))
                            sSql = sSql & "," & Val(I1(8))
                            sSql = sSql & "," & Val(I1(9))
                            sSql = sSql & "," & Val(I1(10))
                            sSql = sSql & "," & Val(I1(11))
                            sSql = sSql & "," & Val(I1(12))
                            sSql = sSql & "," & Val(I1(13))
                            sSql = sSql & "," & Val(I1(14))
                            sSql = sSql & "," & Val(I1(15))
                            sSql = sSql & "," & Val(I1(16))
                            sSql = sSql & "," & Val(I1(17))
                            sSql = sSql & "," & Val(I1(18))
                            sSql = sSql & "," & Val(I1(19))
                            ' The I2 values follow the I1 values directly, in the same pairwise
                            ' order as their columns.
                            sSql = sSql & "," & Val(I2(0))
                            sSql = sSql & "," & Val(I2(1))
                            sSql = sSql & "," & Val(I2(2))
                            sSql = sSql & "," & Val(I2(3))
                            sSql = sSql & "," & Val(I2(4))
                            sSql = sSql & "," & Val(I2(5))
                            sSql = sSql & "," & Val(I2(6))
                            sSql = sSql & "," & Val(I2(7))
                            sSql = sSql & "," & Val(I2(8))
                            sSql = sSql & "," & Val(I2(9))
                            sSql = sSql & "," & Val(I2(10))
                            sSql = sSql & "," & Val(I2(11))
                            sSql = sSql & "," & Val(I2(12))
                            sSql = sSql & "," & Val(I2(13))
                            sSql = sSql & "," & Val(I2(14))
                            sSql = sSql & "," & Val(I2(15))
                            sSql = sSql & "," & Val(I2(16))
                            sSql = sSql & "," & Val(I2(17))
                            sSql = sSql & "," & Val(I2(18))
                            sSql = sSql & "," & Val(I2(19))
                            ' SEL is inserted as 0, the same value the UPDATE sets.
                            sSql = sSql & "," & "0"
                            sSql = sSql & ", '" & Date.Today & "'"
                            sSql = sSql & ")"
                            Dim iRet As Integer = dbj.ExecuteSql5(sSql)
                        End If
                    End If
                End If
            Next i

        Catch ex As Exception
            ' The new exception puts the method name in front of the original message and keeps
            ' the original as InnerException, so callers can tell where the failure came from.
            Throw New Exception("DJIY060111Z11 " & ex.Message, ex)
        End Try

        ' This line is reached only when the scan finishes without an exception, whether or not
        ' any record qualified or was written.
        DJIY060111Z11 = True
    End Function

End Class
